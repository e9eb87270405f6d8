Public Class clsStockChartX
    Public StockChartX As AxSTOCKCHARTXLib.AxStockChartX
End Class
''' <summary>
''' Builds a short Windows name from Environment.OSVersion. An unrecognised platform or version
''' gives an empty string.
''' </summary>
Public Class OperatingSystemInfo

    Public Shared Function getOSInfo(ByVal DisplayFullInfo As Boolean) As String
        'Get Operating system information.
        Dim os As OperatingSystem = Environment.OSVersion

        'Get version information about the os.
        Dim vs As Version = os.Version

        'Variable to hold our return value
        Dim operatingSystem As String = ""

        ' Pre-NT versions are told apart by minor number: 0, 10 and 90 map to 95, 98 and Me.
        If os.Platform = PlatformID.Win32Windows Then
            'This is a pre-NT version of Windows
            Select Case vs.Minor
                Case 0
                    operatingSystem = "95"
                    Exit Select
                Case 10
                    If vs.Build = 2222 Then
                        operatingSystem = "98SE"

                    Else
                        operatingSystem = "98"
                    End If
                    Exit Select
                Case 90
                    operatingSystem = "Me"
                    Exit Select
                Case Else
                    Exit Select
            End Select
        ElseIf os.Platform = PlatformID.Win32NT Then
            Select Case vs.Major
                Case 3
                    operatingSystem = "NT 3.51"
                    Exit Select
                Case 4
                    operatingSystem = "NT 4.0"
                    Exit Select
                ' Any 5.x other than 5.0 reports XP, and any 6.x other than 6.0 reports 7. Other
                ' major versions leave the result empty.
                Case 5
                    If vs.Minor = 0 Then
                        operatingSystem = "2000"
                    Else
                        operatingSystem = "XP"
                    End If
                    Exit Select
                Case 6
                    If vs.Minor = 0 Then
                        operatingSystem = "Vista"
                    Else
                        operatingSystem = "7"
                    End If
                    Exit Select
                Case Else
                    Exit Select
            End Select
        End If

        'Make sure we actually got something in our OS check
        'We don't want to just return " Service Pack 2" or " 32-bit"
        'That information is useless without the OS version.
        If DisplayFullInfo = True Then
            If operatingSystem <> "" Then
                'Got something.  Let's prepend "Windows" and get more info.
                operatingSystem = "Windows " & operatingSystem
                'See if there's a service pack installed.
                If os.ServicePack <> "" Then
                    'Append it to the OS name.  i.e. "Windows XP Service Pack 3"
                    operatingSystem = operatingSystem & " " & os.ServicePack
                End If
                'Append the OS architecture.  i.e. "Windows XP Service Pack 3 32-bit"
                operatingSystem = operatingSystem & " " & getOSArchitecture().ToString() & "-bit"
            End If
        End If

        'Return the information we've gathered.
        Return operatingSystem
    End Function

    Private Shared Function getOSArchitecture() As Integer
        Dim pa As String = Environment.GetEnvironmentVariable("PROCESSOR_ARCHITECTURE")
        ' PROCESSOR_ARCHITECTURE describes the running process, so a 32-bit process on 64-bit
        ' Windows sees "x86" and reports 32. A missing variable also gives 32. Only the first
        ' three characters are compared, ignoring case.
        Return If(((String.IsNullOrEmpty(pa) OrElse String.Compare(pa, 0, "x86", 0, 3, True) = 0)), 32, 64)
    End Function

End Class
''' <summary>
''' Supplies hardware identifiers, falling back to fixed defaults when they cannot be read.
''' </summary>
Public Class QLMLicence

    Private Const DefaultCPUId As String = "0DEFAULTCPU10000" 'Static
    Private Const DefaultHardDiskId As String = "123456789" 'Static

    ''' <summary>
    ''' Retrieve volume information of a drive
    ''' </summary>
    Private Declare Function GetVolumeInformation Lib "Kernel32" Alias "GetVolumeInformationA" (ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As System.Text.StringBuilder, ByVal nVolumeNameSize As Integer, ByRef lpVolumeSerialNumber As Integer, ByRef lpMaximumComponentLength As Integer, ByRef lpFileSystemFlags As Integer, ByVal lpFileSystemNameBuffer As System.Text.StringBuilder, ByVal nFileSystemNameSize As Integer) As Boolean

    ''' <summary>
    ''' Retrieve CPU Id of the System
    ''' </summary>
    Public Shared Function GetCPUId() As String

        Dim sTempCPUId As String = String.Empty
        Try
            Using MgmtClass = New System.Management.ManagementClass("Win32_Processor")
                ' Only the first processor that yields an ID is used, so a multi-processor machine
                ' gives a single value.
                For Each objMO As System.Management.ManagementObject In MgmtClass.GetInstances
                    If (sTempCPUId = String.Empty) Then
                        ' Only return cpuInfo from first CPU
                        If Not objMO.Properties("ProcessorId") Is Nothing Then
                            sTempCPUId = objMO.Properties("ProcessorId").Value.ToString()
                        End If
                    End If
                Next
            End Using

            ' A blank ID falls back to DefaultCPUId. An exception, including one from a
            ' ProcessorId with no value, does the same.
            If (sTempCPUId.Trim() <> String.Empty) Then
                Return sTempCPUId
            Else
                sTempCPUId = DefaultCPUId
                Return sTempCPUId
            End If
        Catch ex As Exception
            Return DefaultCPUId
        End Try

    End Function

    ''' <summary>
    ''' Retrieve Hard Disk Serial No
    ''' </summary>
    Public Shared Function GetHardDiskId() As String

        Dim iVolSerialNo As Integer
        Dim sVolSerialNo As String
        Dim lRetVal As Boolean

        Dim sVolumeName As New System.Text.StringBuilder(256)
        Dim sFileSystemName As New System.Text.StringBuilder(256)
        Dim sDrive As String = Environment.GetEnvironmentVariable("SystemDrive") & "\" 'Drive to be examined
        Dim lMaxCmpLen As Integer    'Maximum file length
        Dim lVolFlags As Integer    'File System Flags

        Try
            ' If the call fails, the serial stays 0 and "0" is returned.
            lRetVal = GetVolumeInformation(sDrive, sVolumeName, sVolumeName.Capacity, iVolSerialNo, lMaxCmpLen, lVolFlags, sFileSystemName, sFileSystemName.Capacity)

            ' The serial arrives as a signed Integer, so Abs makes it positive; for example, -2
            ' becomes "2". Integer.MinValue makes Abs throw, and the catch returns
            ' DefaultHardDiskId.
            iVolSerialNo = Math.Abs(iVolSerialNo)
            sVolSerialNo = iVolSerialNo.ToString()

            If (sVolSerialNo.Trim() = String.Empty) Then
                sVolSerialNo = DefaultHardDiskId
                Return sVolSerialNo
            Else
                Return sVolSerialNo
            End If
        Catch ex As Exception
            Return DefaultHardDiskId
        End Try

    End Function

End Class
