' Keeps a database path and a file name, and runs SQL statements against the DAO database named by
' DBName. It also checks whether a file exists on disk and decides from two flags whether a risk
' warning should show.
Imports System.Data.OleDb
Public Class CFDRiskWarning

#Region " Properties & Variables "

    Private _FileName As String
    Private _dbName As String

#End Region 'Properties

#Region " Functions "
    Public Property FileName() As String
        Get
            Return _FileName
        End Get
        Set(ByVal value As String)
            _FileName = value
        End Set
    End Property

    Public Property DBName() As String
        Get
            Return _dbName
        End Get
        Set(ByVal Value As String)
            _dbName = Value
        End Set
    End Property

    Public Sub ExecuteNonQuery(ByVal strSQL As String)
        ' A new DAO engine and database are opened on every call, so DBName must be set before any
        ' statement runs.
        Dim cn As DAO.Database = New DAO.DBEngine().OpenDatabase(_dbName)

        cn.Execute(strSQL)
        cn.Close()
    End Sub

    Public Function RiskWarningFileExists(ByVal RiskWarningFileName As String) As Boolean
        If IO.File.Exists(RiskWarningFileName) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function ShowCFDRiskWarning(ByVal IsLeveraged As Boolean, ByVal _ShowCFDRiskWarning As Boolean) As Boolean
        ' Returns True only when both flags are True; for example, leveraged True with the flag
        ' False gives False.
        If IsLeveraged = False Or _ShowCFDRiskWarning = False Then
            Return False
        Else
            Return True
        End If
    End Function

#End Region ' Functions
End Class
