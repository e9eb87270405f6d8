Imports EntityLayerTM


Module modRegistration


#Region "Registry Variables"
    ''' <summary>
    ''' Registry location under HKEY_CURRENT_USER; MemberID is read directly under this path, while
    ''' every ProductKey value is read under this path joined with sKey.
    ''' </summary>
    Private Const RegKeyPath As String = "Software\GPS"
    Private Const sKey As String = "\Activation\"
#End Region

#Region "Registration Variables"
    ''' <summary>
    ''' Machine identifier passed to ValidateLicenseEx, in the form hard-drive id, hyphen, CPU id;
    ''' SetProductInfo sets it, and IsLicenceValid sets it to the same form when validation
    ''' succeeds.
    ''' </summary>
    Private m_ComputerID As String
    Private m_HardDriveID As Integer
    Private m_CPUId As String
    ''' <summary>
    ''' Scratch value reused by GetEnabledExchanges; because ExchangesEnabled is a structure, each
    ''' ArrayList.Add boxes a copy, so changing it afterwards does not alter entries already added.
    ''' </summary>
    Private tGPSExchanges As ExchangesEnabled
#End Region

#Region "Enumerations"
    Public Structure ExchangesEnabled
        Public Exchange As String
        Public ExchangeEnabled As Boolean

    End Structure
#End Region

#Region "Declarations"
    Public Declare Function GetVolumeInformation Lib "Kernel32" Alias _
        "GetVolumeInformationA" (ByVal lpRootPathName As String, _
        ByVal lpVolumeNameBuffer As System.Text.StringBuilder, ByVal nVolumeNameSize As Integer, _
        ByRef lpVolumeSerialNumber As Integer, ByRef lpMaximumComponentLength As Integer, _
        ByRef lpFileSystemFlags As Integer, ByVal lpFileSystemNameBuffer As System.Text.StringBuilder, _
        ByVal nFileSystemNameSize As Integer) As Boolean


#End Region

    ''' <summary>
    ''' Single license object shared by every check here; the product chosen by DefineProduct and
    ''' the key loaded by ReadKeys stay on it, and later ValidateLicenseEx and IsFeatureEnabledEx
    ''' calls answer for whatever was loaded last, so call order matters.
    ''' </summary>
    Private license As New QlmLicenseLib.QlmLicense
    Private registryOperation As New RegistryOperation
    ''' <summary>
    ''' Filled by SetProductInfo and searched by ID in DefineProduct; SetProductInfo appends without
    ''' clearing, so repeated calls add more entries with the same IDs, and Find returns the first
    ''' of them.
    ''' </summary>
    Dim ListLicenceKeyInfo As New List(Of LicenceKeyInfo)
    ''' <summary>
    ''' Gets one entry per named exchange from the base GALDEVIO key; the CFD and Lite keys only
    ''' update those entries. ListETFExchanges gets eight entries per successful ETF check.
    ''' </summary>
    Public ListExchanges As New List(Of ExchangeInformation)
    Public ListETFExchanges As New List(Of ExchangeInformation)

    ''' <summary>
    ''' Cleared and refilled by each GetEnabledExchanges call, which returns this same object, so a
    ''' later call empties a list a caller still holds.
    ''' </summary>
    Private Exchanges As New ArrayList

    ''' <summary>
    ''' The order is fixed: the ProductKey1 and MemberID presence check, then SetProductInfo to load
    ''' hardware ids and the product table that DefineProduct needs, then success only if GALDEVIO
    ''' or ETF yields at least one exchange.
    ''' </summary>
    Public Function CheckRegistrationInfo() As Boolean

        'Check Primary product and MemberID exist - at minimum, need that for GALDEVIO or ETF_System
        'Check GALDEVIO
        'Check ETF

        If PrimaryProductAndMemberInfoKeysExist() = False Then
            MessageBox.Show("PrimaryProductAndMemberInfoKeysExist failed")
            Return False
        End If

        SetProductInfo()


        ' VB's And does not short-circuit, so both checks always run and both exchange lists are
        ' filled even when GALDEVIO alone would be enough.
        If Not IsGALDEVIOEnabled() And Not (IsETFEnabled()) Then
            Return False
        Else
            frmSplash.UpgradeDatabaseToolStripMenuItem.Visible = False
            frmSplash.ToolStripSeparator1.Visible = False
            Return True
        End If

    End Function

    ''' <summary>
    ''' Reads ProductKey2 and checks it as product 2 through GetEnabledExchanges, which returns 32
    ''' entries ordered as featureSet*8 + bit. Item 31 is therefore feature set 3, bit 7 (3*8+7).
    ''' GetExchange(7) is blank, so only that entry's enabled flag is used.
    ''' </summary>
    Public Function IsInHouse() As Boolean

        Dim strProductKey2 As String
        Dim alGPSExchanges As ArrayList

        alGPSExchanges = New ArrayList

        registryOperation.CreateSubKey(registryOperation.HKeyCurrentUser, RegKeyPath & sKey)
        strProductKey2 = registryOperation.ReadValue(registryOperation.HKeyCurrentUser, RegKeyPath & sKey, "ProductKey2")
        If strProductKey2 = "" Then Return False

        SetProductInfo()

        ' GetEnabledExchanges returns an empty list both for an "is invalid" result and for any
        ' exception, so a count of zero covers both cases.
        alGPSExchanges = GetEnabledExchanges(2, 0, strProductKey2)
        If alGPSExchanges.Count = 0 Then
            Return False
        Else
            Dim GPSEXchanges As New ExchangesEnabled
            GPSEXchanges = CType(alGPSExchanges.Item(31), ExchangesEnabled)
            Return GPSEXchanges.ExchangeEnabled
        End If

    End Function
    ''' <summary>
    ''' Succeeds only when ProductKey1 (under the activation subkey) and MemberID (under the base
    ''' path) are both non-empty. A non-empty ProductKey1 must also make ReadKeys produce a name.
    ''' Any exception gives False.
    ''' </summary>
    Private Function PrimaryProductAndMemberInfoKeysExist() As Boolean

        Dim strProductKey1 As String
        Dim strMemberID As String

        strProductKey1 = ""
        strMemberID = ""

        Try
            'Set the registration state
            registryOperation.CreateSubKey(registryOperation.HKeyCurrentUser, RegKeyPath & sKey)
            strProductKey1 = registryOperation.ReadValue(registryOperation.HKeyCurrentUser, RegKeyPath & sKey, "ProductKey1")
            strMemberID = registryOperation.ReadValue(registryOperation.HKeyCurrentUser, RegKeyPath, "MemberID")

            If strProductKey1 <> "" Then
                Dim sName As String = ""
                license.ReadKeys(strProductKey1, sName)
                If sName = "" Then
                    Return False
                End If
            End If


            ''Special case where registration relies on both ProductKey and MemberID
            ''must both be available to continue
            If strProductKey1 = "" Or strMemberID = "" Then Return False
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Validates ProductKey1 as product 1, then tests feature set 0 bits 2 to 4. The counter i maps
    ''' each bit to a registry value: bit 2 reads ProductKey3, bit 3 ProductKey4, bit 4 ProductKey5.
    ''' For example, bit 2 goes to CheckGALDEVIOForExchange(2), which defines GetProductID(3) = 3. A
    ''' missing bit 2 fails at once; missing bits 3 or 4 are only skipped.
    ''' </summary>
    Private Function IsGALDEVIOEnabled() As Boolean
        Dim i As Integer = 2
        Dim strProductKey1 As String = ""
        Dim strProductkey2 As String = ""

        registryOperation.CreateSubKey(registryOperation.HKeyCurrentUser, RegKeyPath & sKey)
        strProductKey1 = registryOperation.ReadValue(registryOperation.HKeyCurrentUser, RegKeyPath & sKey, "ProductKey1")

        If Not IsLicenceValid(strProductKey1) Then Return False
        For index1 As Integer = 2 To 4
            i += 1

            Dim currentFeatureSet As Integer = 1 << index1

            If license.IsFeatureEnabledEx(0, currentFeatureSet) Then
                strProductkey2 = registryOperation.ReadValue(registryOperation.HKeyCurrentUser, RegKeyPath & sKey, "ProductKey" & i)
                If strProductkey2 = "" Then Continue For
                CheckGALDEVIOForExchange(index1, 0, strProductkey2)
            Else
                If index1 = 2 Then
                    Return False
                End If
            End If
            ' CheckGALDEVIOForExchange loaded a different product and key into the shared license
            ' object, so product 1 and ProductKey1 are reloaded before the next feature test.
            If Not IsLicenceValid(strProductKey1) Then Return False
        Next
        If ListExchanges.Count = 0 Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Defines product ProductID+1 and validates the key against m_ComputerID. Any non-empty result
    ''' returns without touching the lists. Otherwise it walks bits 0 to 7 of feature set 0, and
    ''' GetExchange names only bits 0 to 5.
    ''' </summary>
    Private Sub CheckGALDEVIOForExchange(ByVal ProductID As Integer, ByVal FeatureSet As Integer, ByVal ActivationKey As String)

        ' get product 
        Dim strResult As String = ""
        Dim sName As String
        Dim bExchangeEnabled As Boolean


        sName = ""
        DefineProduct(GetProductID(ProductID + 1))
        license.ReadKeys(ActivationKey, sName)
        strResult = license.ValidateLicenseEx(sName, m_ComputerID)
        If strResult <> "" Then Return
        Dim currentFeatureSet As Integer
        For index2 As Integer = 0 To 7
            Dim strExchange As String
            strExchange = GetExchange(index2)
            currentFeatureSet = 1 << index2
            If license.IsFeatureEnabledEx(0, currentFeatureSet) Then
                bExchangeEnabled = True
            Else
                bExchangeEnabled = False
            End If

            ' ProductID 2 is the base GALDEVIO key and records every named exchange, enabled or
            ' not. ProductID 3 (CFD) and 4 (Lite) only mark existing entries, and only for enabled
            ' bits.
            If ProductID = 2 And strExchange <> "" Then
                Dim objExInfo As New ExchangeInformation
                With objExInfo
                    .ExchangeName = strExchange
                    .ExchangeEnabled = bExchangeEnabled
                    .MarketID = GetMarketID(strExchange)
                End With
                ListExchanges.Add(objExInfo)
            Else
                If strExchange <> "" And bExchangeEnabled = True Then

                    UpdateExchangeInfo(strExchange, ProductID)
                End If
            End If


        Next

    End Sub
    ''' <summary>
    ''' CheckRegistrationInfo calls this after IsGALDEVIOEnabled, so the bit-3 test on feature set 2
    ''' reads whatever license state that call left on the shared object. A pass then reads
    ''' ProductKey5 and checks it as product 22.
    ''' </summary>
    Private Function IsETFEnabled() As Boolean
        Dim i As Integer = 2
        Dim strProductKey1 As String = ""
        Dim strProductkey2 As String = ""

        Dim currentFeatureSet As Integer = 1 << 3

        If license.IsFeatureEnabledEx(2, currentFeatureSet) Then 'ETF feature
            strProductkey2 = registryOperation.ReadValue(registryOperation.HKeyCurrentUser, RegKeyPath & sKey, "ProductKey5")
            If strProductkey2 = "" Then Return False
            CheckETFForExchange(22, 0, strProductkey2)
        Else
            Return False
        End If

        If ListETFExchanges.Count = 0 Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Switches the shared object to the ETF public key before defining the product and sets the
    ''' general key back after the loop. Unlike the GALDEVIO check, it adds all eight bits,
    ''' including the blank names for bits 6 and 7.
    ''' </summary>
    Private Sub CheckETFForExchange(ByVal productID As Integer, ByVal featureSet As Integer, ByVal ActivationKey As String)

        Dim strResult As String = ""
        Dim sName As String

        sName = ""
        license.PublicKey = "YOUR_QLM_ETF_PUBLIC_KEY"
        DefineProduct(productID)

        license.ReadKeys(ActivationKey, sName)
        strResult = license.ValidateLicenseEx(sName, m_ComputerID)
        If strResult <> "" Then Return
        Dim currentFeatureSet As Integer
        For index2 As Integer = 0 To 7
            Dim strExchange As String
            strExchange = GetExchange(index2)
            currentFeatureSet = 1 << index2

            Dim objETFInfo As New ExchangeInformation
            With objETFInfo
                .ExchangeName = strExchange
                .ExchangeEnabled = license.IsFeatureEnabledEx(featureSet, currentFeatureSet)
                .MarketID = GetMarketID(strExchange)
            End With
            ListETFExchanges.Add(objETFInfo)
        Next

        license.PublicKey = "YOUR_QLM_PUBLIC_KEY"

    End Sub
    ''' <summary>
    ''' Needs SetProductInfo to have filled ListLicenceKeyInfo first, because the product's name,
    ''' version and keys come from the first entry with a matching ProductID.
    ''' </summary>
    Private Sub DefineProduct(ByVal ProductID As Integer)
        ' call qlmlicense to define product 
        Dim li As LicenceKeyInfo = ListLicenceKeyInfo.Find(Function(ki) ki.ProductID = ProductID)
        license.DefineProduct(li.ProductID, li.ProductName, CInt(li.MajorVersion), CInt(li.MinorVersion), li.EncryptionKey, li.PersistanceKey)
    End Sub

    ''' <summary>
    ''' Mirrors IDs within blocks of eight: 1–8 are unchanged (along with zero and negatives), 9–16
    ''' become 17−n (10 becomes 7), 17–24 become 25−n, and 25–32 become 33−n. Anything above 32
    ''' gives 0.
    ''' </summary>
    Private Function GetProductID(ByVal ProductID As Integer) As Integer
        If (ProductID <= 8) Then
            Return ProductID
        ElseIf (ProductID <= 16) Then
            Return 17 - ProductID
        ElseIf (ProductID <= 24) Then
            Return 25 - ProductID
        ElseIf (ProductID <= 32) Then
            Return 33 - ProductID
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Maps a feature bit index to an exchange code; indices outside 0 to 5 return an empty string,
    ''' which the GALDEVIO paths treat as no exchange.
    ''' </summary>
    Private Function GetExchange(ByVal x As Integer) As String
        Select Case x
            Case 0
                Return "XASX"
            Case 1
                Return "JSX"
            Case 2
                Return "XNAS"
            Case 3
                Return "XNYS"
            Case 4
                Return "ARCX"
            Case 5
                Return "XASE"
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' Always defines product 1 whatever key is passed, and builds the machine identifier from the
    ''' stored drive and CPU ids, so SetProductInfo must run first. An empty result means the key is
    ''' activated.
    ''' </summary>
    Private Function IsLicenceValid(ByVal activationKey As String) As Boolean
        ' get product 
        Dim sName As String = ""
        Dim strResult As String
        Dim ret As Boolean = False
        DefineProduct(1)
        license.ReadKeys(activationKey, sName)
        strResult = license.ValidateLicenseEx(sName, m_HardDriveID & "-" & m_CPUId)

        ' determine if the product is activated 
        If strResult = "" Then
            m_ComputerID = m_HardDriveID & "-" & m_CPUId
            ret = True
        End If

        Return ret

    End Function

    ''' <summary>
    ''' Reads the hardware ids, sets the general public key and appends six product definitions (IDs
    ''' 1 to 5 and 22) for DefineProduct to look up.
    ''' </summary>
    Private Sub SetProductInfo()

        ''Set registration info   
        m_HardDriveID = CInt(QLMLicence.GetHardDiskId())
        m_CPUId = QLMLicence.GetCPUId()
        m_ComputerID = m_HardDriveID & "-" & m_CPUId

        license.PublicKey = "YOUR_QLM_PUBLIC_KEY"


        Dim li As New LicenceKeyInfo
        'add product 1
        li.ProductID = 1
        li.ProductName = "PrimaryProducts"
        li.MajorVersion = 1
        li.MinorVersion = 0
        li.EncryptionKey = "YOUR_QLM_ENCRYPTION_KEY"
        li.PersistanceKey = "{24EAA3C1-3DD7-40E0-AEA3-D20AA17A6005}"
        ListLicenceKeyInfo.Add(li)
        'add product 2
        li = New LicenceKeyInfo
        li.ProductID = 2
        li.ProductName = "GPS"
        li.MajorVersion = 1
        li.MinorVersion = 0
        li.EncryptionKey = "YOUR_QLM_ENCRYPTION_KEY"
        li.PersistanceKey = "{5398118F-AA8D-4A1A-BFBF-EF6ACD82050D}"
        ListLicenceKeyInfo.Add(li)

        'add product 3
        li = New LicenceKeyInfo
        li.ProductID = 3
        li.ProductName = "GALDEVIO"
        li.MajorVersion = 1
        li.MinorVersion = 0
        li.EncryptionKey = "YOUR_QLM_ENCRYPTION_KEY"
        li.PersistanceKey = "{BDBC7F0D-EC6E-48B4-B216-C37678F38F0D}"
        ListLicenceKeyInfo.Add(li)
        'add product 4
        li = New LicenceKeyInfo
        li.ProductID = 4
        li.ProductName = "GALDEVIO_CFD"
        li.MajorVersion = 1
        li.MinorVersion = 0
        li.EncryptionKey = "YOUR_QLM_ENCRYPTION_KEY"
        li.PersistanceKey = "{92C70A63-1584-4BE5-84B6-D76A4B3651C6}"
        ListLicenceKeyInfo.Add(li)
        'add product 5
        li = New LicenceKeyInfo
        li.ProductID = 5
        li.ProductName = "GALDEVIO_Lite"
        li.MajorVersion = 1
        li.MinorVersion = 0
        li.EncryptionKey = "YOUR_QLM_ENCRYPTION_KEY"
        li.PersistanceKey = "{1BFE793A-A12F-4C67-B1E6-8031D507F6F4}"
        ListLicenceKeyInfo.Add(li)

        li = New LicenceKeyInfo
        li.ProductID = 22
        li.ProductName = "ETF_System"
        li.MajorVersion = 1
        li.MinorVersion = 0
        li.EncryptionKey = "YOUR_QLM_ENCRYPTION_KEY"
        li.PersistanceKey = "{EA7F06FC-7751-493F-A661-9F79C01341F6}"
        ListLicenceKeyInfo.Add(li)

    End Sub

    ''' <summary>
    ''' Only a result containing "is invalid" (compared case-insensitively) is treated as failure;
    ''' other non-empty results still build the list. It returns 4 feature sets × 8 bits = 32
    ''' entries in order.
    ''' </summary>
    Public Function GetEnabledExchanges(ByVal ProductID As Integer, ByVal FeatureSet As Integer, ByVal ActivationKey As String) As ArrayList

        ' get product 
        Dim strResult As String = ""
        Dim altExchanges As New ArrayList
        Dim y As Integer
        Dim sName As String

        sName = ""
        Try
            Exchanges.Clear()
            DefineProduct(GetProductID(ProductID))
            license.ReadKeys(ActivationKey, sName)

            strResult = license.ValidateLicenseEx(sName, m_ComputerID)

            If InStr(strResult, "is invalid", CompareMethod.Text) <> 0 Then Return altExchanges

            Dim currentFeatureSet As Integer
            For index1 As Integer = 0 To 3
                For index2 As Integer = 0 To 7
                    y += 1
                    currentFeatureSet = 1 << index2
                    If license.IsFeatureEnabledEx(index1, currentFeatureSet) Then
                        tGPSExchanges.ExchangeEnabled = True
                    Else
                        tGPSExchanges.ExchangeEnabled = False
                    End If
                    tGPSExchanges.Exchange = GetExchange(index2)

                    Exchanges.Add(tGPSExchanges)
                Next
            Next
            Return Exchanges
        Catch ex As Exception
            Return altExchanges
        End Try

    End Function

    ''' <summary>
    ''' Product 3 sets LeveragedEnabled. Product 4 sets LiteEnabled only when leveraged is not
    ''' already set. Because the CFD key is checked before the Lite key, leveraged takes precedence.
    ''' </summary>
    Private Sub UpdateExchangeInfo(ByVal ExchangeName As String, ByVal ProductID As Integer)

        Dim objExInfo As ExchangeInformation = ListExchanges.Find(Function(ei) ei.ExchangeName = ExchangeName)
        If (ProductID = 3) Then
            objExInfo.LeveragedEnabled = True
        ElseIf ProductID = 4 Then
            If objExInfo.LeveragedEnabled = False Then
                objExInfo.LiteEnabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads MemberID from the base path, not the activation subkey, matching
    ''' PrimaryProductAndMemberInfoKeysExist.
    ''' </summary>
    Public Function GetMemberID() As String
        Dim strMemberID As String
        strMemberID = registryOperation.ReadValue(registryOperation.HKeyCurrentUser, RegKeyPath, "MemberID")
        Return strMemberID
    End Function
End Module
