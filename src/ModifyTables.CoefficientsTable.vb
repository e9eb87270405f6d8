Option Strict Off
Option Explicit On

Partial Public Class ModifyTables

#Region "Financial Data Tables"

    ''' <summary>
    ''' Makes sure tblCoefficients exists with its five columns, then replaces its whole contents
    ''' with 144 fixed rows: nine ID values, 1 to 9, times the same 16 EntrySignal strings. Every
    ''' call resets the table, so rows added or edited elsewhere are lost. dbRalsaVel must
    ''' already be an open database when this runs.
    ''' </summary>
    Sub CreateCoefficientsTable()
        ' creates the coefficients table.
        Dim TableName As String
        ' Becomes True once any TableDef name in the scan equals tblCoefficients. It stays False
        ' only when the database has no such table, and that is the one case in which the table
        ' gets created.
        Dim TableFound As Boolean
        ' Zero-based position into dbRalsaVel.TableDefs, running from 0 to Count - 1. A VB For
        ' loop reads its upper bound once, before the first pass.
        Dim TableNr As Integer
        ' One statement buffer is reused for the DELETE and all 144 INSERTs. Each assignment
        ' replaces the previous text, so every Execute sends only the statement set just above it.
        Dim sql As String

        '----------------------------------------------------------------
        ' create the table if it does not exist
        TableFound = False
        ' Scans every TableDef and does not stop at the first match; only the final state of
        ' TableFound is used. The collection also holds the database's system tables, and none of
        ' them carry this name.
        For TableNr = 0 To dbRalsaVel.TableDefs.Count - 1
            ' Items are read by position. Nothing inside the loop adds or removes TableDefs, so
            ' every position from 0 to Count - 1 stays valid for the whole scan.
            TableName = dbRalsaVel.TableDefs.Item(TableNr).Name
            ' The same literal name appears in CreateTableDef and in every SQL statement below, so
            ' renaming the table means changing all of them together. This file sets no Option
            ' Compare, so the string comparison follows the project's setting.
            If TableName = "tblCoefficients" Then
                TableFound = True
            End If
        Next TableNr

        ' When the table already exists, control goes straight to the DELETE below, so both paths
        ' end in the same reset and reload.
        If TableFound = False Then
            ' Creation is skipped whenever the name was found, so an existing table's columns are
            ' never checked or changed. The inserts below still need all five named columns to be
            ' present.
            Dim NewTable As DAO.TableDef = dbRalsaVel.CreateTableDef("tblCoefficients")
            ' Inside this block, .CreateField builds each field on NewTable and .Fields.Append
            ' attaches it. The INSERTs below name every column explicitly, so they do not depend
            ' on the order in which the fields are appended.
            With NewTable

                ' ID is a plain Long with no key or index, and each ID value is written on 16
                ' rows. A row is told apart only by ID together with EntrySignal, and nothing in
                ' the table stops that pair from repeating.
                .Fields.Append(.CreateField("ID", DAO.DataTypeEnum.dbLong))
                ' No size is given, so the library's default text size applies. The longest value
                ' inserted below, WCB1+RSC(1-4), has 13 characters.
                .Fields.Append(.CreateField("EntrySignal", DAO.DataTypeEnum.dbText))
                ' Coefficient1 has the widest spread of the three columns, from -52.7312 (ID 4,
                ' VS+DB) to 45.3304 (ID 3, VS+DB). Every value is a four-decimal literal, which a
                ' Double holds as the nearest binary value rather than exactly.
                .Fields.Append(.CreateField("Coefficient1", DAO.DataTypeEnum.dbDouble))
                ' Coefficient2 runs from -21.5897 (ID 3, VS+DB) to 15.8765 (ID 4, VS+DB). Outside
                ' VS+DB, no value reaches 7 in magnitude; the largest is -6.8177, for WONB4+RSC+DB
                ' under ID 2.
                .Fields.Append(.CreateField("Coefficient2", DAO.DataTypeEnum.dbDouble))
                ' Coefficient3 stays between -1.6031 and 1.8347, and both limits are VS+DB rows.
                ' Every other signal keeps it within 0.8108 in magnitude (WONB4+RSC+DB, ID 2). No
                ' default or Required setting is given here, and every INSERT below supplies all
                ' three coefficients.
                .Fields.Append(.CreateField("Coefficient3", DAO.DataTypeEnum.dbDouble))

            End With
            ' The fields have to be appended before this call, because DAO does not accept a
            ' TableDef that has no fields. This append is the step that writes the new table into
            ' the database.
            dbRalsaVel.TableDefs.Append(NewTable)
            ' This only drops the local reference; the table stays in TableDefs.
            NewTable = Nothing
        End If

        ' Insert the coefficient data. 
        sql = "DELETE FROM tblCoefficients"
        ' Clearing first stops repeated calls from stacking duplicate ID and EntrySignal rows,
        ' since no key would reject them. No transaction wraps the delete and the inserts. If an
        ' Execute throws part-way, the table keeps only the rows inserted up to that point.
        dbRalsaVel.Execute(sql)

        ' Each ID block below lists the same 16 EntrySignal strings in the same order. The numbers
        ' are literal SQL text rather than values formatted from Double, so no .NET culture
        ' setting changes them. The tabs inside the strings are only whitespace to the SQL parser.
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (1,	'VS+DB', 	19.4463	,	-16.7208	,	1.6400	)"
        ' This is the first of 144 INSERT calls, which makes 145 Execute calls with the DELETE.
        ' The table has no index, so a reader that needs the rows in this order has to sort them
        ' itself, because insertion order is not kept as data.
        dbRalsaVel.Execute(sql)
        ' WCB1 is 0, 0, 0 under every ID. The same holds for WCB2+RSC+DB, WCB3+RSC+DB, WONB2+DB,
        ' WONB3+DB and WCB1+RSC(1-4). These rows still exist, so a lookup for those signals finds
        ' a row of zeros instead of no row.
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (1,	'WCB1', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        ' Only Coefficient1 is non-zero here. Several later rows follow the same pattern and set
        ' Coefficient1 alone.
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (1,	'WCB1+RSC+DB', 	-12.9623	,	0.0000	,	0.0000	)"
        ' Under ID 1, -12.9623 is the largest Coefficient1 magnitude after the VS+DB row's
        ' 19.4463.
        dbRalsaVel.Execute(sql)
        ' WCB2's Coefficient1 is positive only here and in the ID 5 copy (1.7554). Under IDs 2 to
        ' 4 and 6 to 9 it lies between -7.1041 and -3.1958.
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (1,	'WCB2', 	1.7554	,	-6.7387	,	0.5548	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (1,	'WCB2+RSC+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        ' WCB3 has all three coefficients non-zero under every ID. Its Coefficient1 is negative in
        ' every block except ID 2, where it is 0.4761.
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (1,	'WCB3', 	-4.9346	,	-1.8669	,	-0.0685	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (1,	'WCB3+RSC+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        ' WCB4's Coefficient1 and Coefficient2 are negative under all nine IDs. Only Coefficient3
        ' changes sign: it is positive under IDs 1 to 5 and 7 (for example 0.2019 here) and
        ' negative under IDs 6, 8 and 9 (for example -0.1174 under ID 6).
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (1,	'WCB4', 	-3.5364	,	-3.7078	,	0.2019	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (1,	'WONB1+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (1,	'WONB2+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (1,	'WONB3+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        ' WONB4+DB's Coefficient1 is negative under every ID, ranging from -9.6289 (ID 2) to
        ' -4.0518 (ID 7).
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (1,	'WONB4+DB', 	-9.1230	,	-0.5905	,	-0.1789	)"
        dbRalsaVel.Execute(sql)
        ' WONB4+RSC+DB's Coefficient1 is positive under IDs 2, 4 and 9 (1.1896, 1.7992, 1.8313)
        ' and negative under the other six IDs, as here with -1.4657.
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (1,	'WONB4+RSC+DB', 	-1.4657	,	-3.8080	,	0.0995	)"
        dbRalsaVel.Execute(sql)
        ' WONB5+DB keeps Coefficient1 and Coefficient2 negative under every ID. Coefficient3
        ' changes sign: for example 0.3684 here, and -0.0908 under ID 6 and -0.1077 under ID 8.
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (1,	'WONB5+DB', 	-1.9791	,	-4.5174	,	0.3684	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (1,	'WONB5+RSC+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        ' EntrySignal values go into single-quoted SQL literals. None of the 16 strings contains a
        ' quote, so none needs escaping, and the parentheses and minus sign in WCB1+RSC(1-4) are
        ' stored as plain text rather than read as an expression.
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (1,	'WCB1+RSC(1-4)', 	0.0000	,	0.0000	,	0.0000	)"
        ' This ends the ID 1 block, 16 rows in all: 8 all-zero rows, one row with only
        ' Coefficient1 set (WCB1+RSC+DB), and 7 rows with all three coefficients non-zero. Those 7
        ' signals (VS+DB, WCB2, WCB3, WCB4, WONB4+DB, WONB4+RSC+DB and WONB5+DB) have all three
        ' coefficients non-zero under every ID.
        dbRalsaVel.Execute(sql)

        ' From here to the end, each group of 16 inserts carries the next ID. Values for the same
        ' signal differ between IDs; for example, VS+DB Coefficient1 is 19.4463 under ID 1 and
        ' -30.4304 under ID 2.
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (2,	'VS+DB', 	-30.4304	,	6.5814	,	-0.7545	)"
        ' The ID 2 block has 9 all-zero rows, one more than ID 1, because WCB1+RSC+DB is all zeros
        ' here. IDs 3 and 4 have the same 9-and-7 split.
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (2,	'WCB1', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (2,	'WCB1+RSC+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (2,	'WCB2', 	-3.1958	,	-2.6097	,	0.0653	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (2,	'WCB2+RSC+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (2,	'WCB3', 	0.4761	,	-5.8849	,	0.6323	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (2,	'WCB3+RSC+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (2,	'WCB4', 	-2.3596	,	-4.2868	,	0.2671	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (2,	'WONB1+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (2,	'WONB2+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (2,	'WONB3+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        ' WONB4+DB's Coefficient2 is positive only here (0.3634) and under ID 3 (0.1388). Under
        ' the other seven IDs it is negative.
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (2,	'WONB4+DB', 	-9.6289	,	0.3634	,	-0.3231	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (2,	'WONB4+RSC+DB', 	1.1896	,	-6.8177	,	0.8108	)"
        dbRalsaVel.Execute(sql)
        ' -0.1863 is the smallest non-zero Coefficient1 magnitude anywhere in the table.
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (2,	'WONB5+DB', 	-0.1863	,	-5.4035	,	0.4865	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (2,	'WONB5+RSC+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (2,	'WCB1+RSC(1-4)', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)

        ' This starts the ID 3 block. Its VS+DB Coefficient1, 45.3304, is the largest positive
        ' value in any coefficient column.
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (3,	'VS+DB', 	45.3304	,	-21.5897	,	1.8347	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (3,	'WCB1', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (3,	'WCB1+RSC+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (3,	'WCB2', 	-5.9045	,	-0.6743	,	-0.2087	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (3,	'WCB2+RSC+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (3,	'WCB3', 	-4.3993	,	-2.1243	,	0.0120	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (3,	'WCB3+RSC+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (3,	'WCB4', 	-3.1394	,	-3.5538	,	0.1696	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (3,	'WONB1+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (3,	'WONB2+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (3,	'WONB3+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (3,	'WONB4+DB', 	-9.4398	,	0.1388	,	-0.2728	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (3,	'WONB4+RSC+DB', 	-4.8330	,	-2.2675	,	0.0152	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (3,	'WONB5+DB', 	-0.4272	,	-4.9922	,	0.4126	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (3,	'WONB5+RSC+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (3,	'WCB1+RSC(1-4)', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)

        ' This starts the ID 4 block. Its VS+DB Coefficient1, -52.7312, has the largest magnitude
        ' of any value inserted. Across IDs 1 to 4, VS+DB Coefficient1 alternates in sign:
        ' 19.4463, -30.4304, 45.3304, -52.7312.
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (4,	'VS+DB', 	-52.7312	,	15.8765	,	-1.6031	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (4,	'WCB1', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (4,	'WCB1+RSC+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        ' This row holds the only positive WCB2 Coefficient2 in the table, 0.4104. The other eight
        ' IDs give values from -6.7387 to -0.2584.
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (4,	'WCB2', 	-6.6673	,	0.4104	,	-0.3879	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (4,	'WCB2+RSC+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (4,	'WCB3', 	-1.5937	,	-3.7582	,	0.2085	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (4,	'WCB3+RSC+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (4,	'WCB4', 	-2.7076	,	-3.6149	,	0.1875	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (4,	'WONB1+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (4,	'WONB2+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (4,	'WONB3+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        ' WONB4+DB's Coefficient3 is positive only in this row (0.1109). Under every other ID it
        ' is negative, from -0.3231 to -0.0371.
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (4,	'WONB4+DB', 	-4.2370	,	-2.9431	,	0.1109	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (4,	'WONB4+RSC+DB', 	1.7992	,	-5.8316	,	0.4799	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (4,	'WONB5+DB', 	-3.8671	,	-2.6128	,	0.0475	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (4,	'WONB5+RSC+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (4,	'WCB1+RSC(1-4)', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)

        ' The ID 5 block repeats the ID 1 values row for row. Changing a value in one block does
        ' not change its twin, so both must be edited if they are meant to stay equal.
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (5,	'VS+DB', 	19.4463	,	-16.7208	,	1.6400	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (5,	'WCB1', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (5,	'WCB1+RSC+DB', 	-12.9623	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (5,	'WCB2', 	1.7554	,	-6.7387	,	0.5548	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (5,	'WCB2+RSC+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (5,	'WCB3', 	-4.9346	,	-1.8669	,	-0.0685	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (5,	'WCB3+RSC+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (5,	'WCB4', 	-3.5364	,	-3.7078	,	0.2019	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (5,	'WONB1+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (5,	'WONB2+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (5,	'WONB3+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (5,	'WONB4+DB', 	-9.1230	,	-0.5905	,	-0.1789	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (5,	'WONB4+RSC+DB', 	-1.4657	,	-3.8080	,	0.0995	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (5,	'WONB5+DB', 	-1.9791	,	-4.5174	,	0.3684	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (5,	'WONB5+RSC+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        ' Written as 0 instead of 0.0000, but both store the Double value 0, so this row still
        ' matches its ID 1 counterpart.
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (5, 'WCB1+RSC(1-4)', 0, 0, 0)"
        dbRalsaVel.Execute(sql)

        ' This starts the ID 6 block. Its VS+DB Coefficient1, -14.6679, has the smallest magnitude
        ' of the nine VS+DB rows. ID 6 splits into 8 all-zero rows and 8 rows with all three
        ' coefficients set.
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (6,	'VS+DB', 	-14.6679	,	1.3941	,	-0.2980	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (6,	'WCB1', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        ' WCB1+RSC+DB has all three coefficients set under ID 6 and later. Under IDs 2 to 4 it is
        ' all zeros, and under IDs 1 and 5 only Coefficient1 is set.
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (6,	'WCB1+RSC+DB', 	-13.5572	,	1.2021	,	-0.2881	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (6,	'WCB2', 	-5.4727	,	-1.2772	,	-0.0880	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (6,	'WCB2+RSC+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (6,	'WCB3', 	-3.8057	,	-2.2213	,	0.0164	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (6,	'WCB3+RSC+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        ' -8.2915 is WCB4's most negative Coefficient1 across all nine IDs. The next lowest is
        ' -6.0315, under ID 8.
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (6,	'WCB4', 	-8.2915	,	-0.8770	,	-0.1174	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (6,	'WONB1+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (6,	'WONB2+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (6,	'WONB3+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (6,	'WONB4+DB', 	-4.8602	,	-1.7341	,	-0.0955	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (6,	'WONB4+RSC+DB', 	-3.8203	,	-2.9809	,	0.0688	)"
        dbRalsaVel.Execute(sql)
        ' -7.1189 is WONB5+DB's most negative Coefficient1 across all nine IDs. Its Coefficient3
        ' here, -0.0908, is one of only two negative values for that signal.
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (6,	'WONB5+DB', 	-7.1189	,	-1.0622	,	-0.0908	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (6,	'WONB5+RSC+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        ' The short 0, 0, 0 form used here also closes IDs 7, 8 and 9.
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (6, 'WCB1+RSC(1-4)', 0, 0, 0)"
        dbRalsaVel.Execute(sql)

        ' This starts the ID 7 block. It has the fewest all-zero rows of any ID, six, because
        ' WONB1+DB and WONB5+RSC+DB each get a Coefficient1 here. That leaves 8 rows with all
        ' three coefficients set.
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (7,	'VS+DB', 	-42.9390	,	10.2882	,	-0.9644	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (7,	'WCB1', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (7,	'WCB1+RSC+DB', 	-8.3629	,	0.0774	,	-0.2769	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (7,	'WCB2', 	-6.2049	,	-0.8348	,	-0.1202	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (7,	'WCB2+RSC+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (7,	'WCB3', 	-3.1515	,	-2.7664	,	0.0971	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (7,	'WCB3+RSC+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (7,	'WCB4', 	-4.3288	,	-2.2010	,	0.0044	)"
        dbRalsaVel.Execute(sql)
        ' ID 7 is the only block with a non-zero WONB1+DB row, and only Coefficient1 is set in it.
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (7,	'WONB1+DB', 	-20.5410,	0.0000	,	0.0000	)"
        ' The statement just built writes -20.5410 with its comma directly after it and no tab.
        ' The parser reads it the same way as the tab-padded rows. -20.5410 is also the largest
        ' Coefficient1 magnitude of any signal other than VS+DB.
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (7,	'WONB2+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (7,	'WONB3+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (7,	'WONB4+DB', 	-4.0518	,	-1.9560	,	-0.0371	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (7,	'WONB4+RSC+DB', 	-5.3166	,	-1.5805	,	-0.0255	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (7,	'WONB5+DB', 	-2.9573	,	-2.6408	,	0.0636	)"
        dbRalsaVel.Execute(sql)
        ' WONB5+RSC+DB is non-zero only under IDs 7 and 9, and in both only Coefficient1 is set.
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (7,	'WONB5+RSC+DB', 	-8.6734	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (7, 'WCB1+RSC(1-4)', 0, 0, 0)"
        dbRalsaVel.Execute(sql)

        ' This starts the ID 8 block. It has the same structure as ID 6: 8 all-zero rows and 8
        ' rows with all three coefficients set, with no row that sets Coefficient1 alone.
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (8,	'VS+DB', 	-22.8426	,	4.5381	,	-0.5782	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (8,	'WCB1', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (8,	'WCB1+RSC+DB', 	-8.3135	,	-0.4338	,	-0.2273	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (8,	'WCB2', 	-5.7318	,	-0.8564	,	-0.1476	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (8,	'WCB2+RSC+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (8,	'WCB3', 	-5.7194	,	-1.1646	,	-0.1049	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (8,	'WCB3+RSC+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (8,	'WCB4', 	-6.0315	,	-1.5207	,	-0.0782	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (8,	'WONB1+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (8,	'WONB2+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (8,	'WONB3+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (8,	'WONB4+DB', 	-8.5297	,	-0.1809	,	-0.2074	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (8,	'WONB4+RSC+DB', 	-3.5288	,	-2.8035	,	0.0588	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (8,	'WONB5+DB', 	-6.3353	,	-1.1811	,	-0.1077	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (8,	'WONB5+RSC+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (8, 'WCB1+RSC(1-4)', 0, 0, 0)"
        dbRalsaVel.Execute(sql)

        ' This starts the ID 9 block, the last one. It has 7 all-zero rows, one Coefficient1-only
        ' row (WONB5+RSC+DB) and 8 rows with all three coefficients set.
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (9,	'VS+DB', 	-22.1248	,	4.0136	,	-0.5211	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (9,	'WCB1', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        ' This row's Coefficient3, -0.0008, is the smallest non-zero magnitude in the table. Its
        ' Coefficient1, 0.7603, is the only positive Coefficient1 for WCB1+RSC+DB; the other IDs
        ' give 0 or values from -13.5572 to -8.3135.
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (9,	'WCB1+RSC+DB', 	0.7603	,	-3.5506	,	-0.0008	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (9,	'WCB2', 	-7.1041	,	-0.2584	,	-0.1971	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (9,	'WCB2+RSC+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (9,	'WCB3', 	-6.2473	,	-0.9677	,	-0.1173	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (9,	'WCB3+RSC+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (9,	'WCB4', 	-5.7429	,	-1.7593	,	-0.0477	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (9,	'WONB1+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (9,	'WONB2+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (9,	'WONB3+DB', 	0.0000	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (9,	'WONB4+DB', 	-8.1566	,	-0.1825	,	-0.2166	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (9,	'WONB4+RSC+DB', 	1.8313	,	-5.7407	,	0.4151	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (9,	'WONB5+DB', 	-4.7439	,	-2.1074	,	0.0046	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (9,	'WONB5+RSC+DB', 	-7.7332	,	0.0000	,	0.0000	)"
        dbRalsaVel.Execute(sql)
        sql = "INSERT INTO [tblCoefficients] ([ID], [EntrySignal], [Coefficient1], [Coefficient2], [Coefficient3]) VALUES (9, 'WCB1+RSC(1-4)', 0, 0, 0)"
        ' Once this call returns, the table holds 144 rows, 16 for each ID from 1 to 9. The method
        ' returns no value and does not close dbRalsaVel.
        dbRalsaVel.Execute(sql)

    End Sub

#End Region

End Class
