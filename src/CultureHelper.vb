Imports System.Globalization
Imports System.Threading

Imports System.IO
Imports System.Xml

''' <summary>
''' Picks and applies a culture, reading RegionSettings.xml under the user's ApplicationData folder.
''' </summary>
Public Class CultureHelper
    Public Shared Sub SetCulture(ByVal cultureName As String)
        Dim culture As CultureInfo = CultureInfo.GetCultureInfo(cultureName)
        ' This sets both the formatting and the UI culture, but only for the calling thread.
        Thread.CurrentThread.CurrentCulture = culture
        Thread.CurrentThread.CurrentUICulture = culture

    End Sub

    Public Shared Function IsCultureCodeValid(ByVal cultureCode As String) As Boolean
        If String.IsNullOrEmpty(cultureCode) Then Return False

        Try
            Dim sysCulture As CultureInfo = CultureInfo.GetCultureInfo(cultureCode)

            ' Neutral cultures such as "en" are rejected. Only specific ones such as "en-AU" pass.
            If (sysCulture.CultureTypes And CultureTypes.SpecificCultures) <> 0 Then
                Return True
            End If
        Catch ex As CultureNotFoundException
            '' Ignore and return False
            Return False
        End Try

        Return False
    End Function

    Public Shared Function GetSupportedCultures() As IEnumerable(Of CultureInfo)
        Dim supportedCultures As New List(Of CultureInfo)()

        '' Load settings from user specific XML settings file
        Dim xmlDoc As XmlDocument = GetXmlRegionSettings()

        Dim nodes As XmlNodeList
        Try
            ' If the file failed to load, DocumentElement is Nothing, so this throws and the
            ' en-AU/en-US fallback is used. A loaded file with no Region nodes gives an empty list
            ' instead.
            nodes = xmlDoc.DocumentElement.SelectNodes("/RegionSettings/SupportedRegions/Region")
        Catch ex As Exception
            '' Fall back to default supported cultures

            supportedCultures.Add(CultureInfo.GetCultureInfo("en-AU"))
            supportedCultures.Add(CultureInfo.GetCultureInfo("en-US"))
            Return supportedCultures
        End Try

        For Each nodeSupportedCulture As XmlNode In nodes
            ' A name in the file that is not a known culture throws CultureNotFoundException out
            ' of this method.
            supportedCultures.Add(CultureInfo.GetCultureInfo(nodeSupportedCulture.InnerText))
        Next
        Return supportedCultures
    End Function

    Public Shared Function IsCultureSupported(ByVal cultureName As String) As Boolean
        Dim supportedCultures = From c As CultureInfo In GetSupportedCultures()
                                Where c.Name = cultureName
                                Select c
        ' This is an exact, case-sensitive match against CultureInfo.Name.
        Return supportedCultures.Count > 0
    End Function

    Public Shared Function GetUserPreferredRegion() As String
        ' Load settings from user specific XML settings file
        Dim xmlDoc As XmlDocument = GetXmlRegionSettings()

        Dim node As XmlNode
        Try
            ' A missing or unreadable file throws here, which yields an empty string.
            node = xmlDoc.DocumentElement.SelectSingleNode("/RegionSettings/UserPreferredRegion")
        Catch ex As Exception
            '' Fall back to the default
            Return String.Empty
        End Try

        If node Is Nothing Then Return String.Empty
        Return node.InnerText
    End Function

    Private Shared Function GetXmlRegionSettings() As XmlDocument
        '' Load settings from user specific XML settings file
        Dim appDataFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        Dim filePath As String = Path.Combine(appDataFolder, "BeyondCharts\\Data\\RegionSettings.xml")
        Dim xmlDoc As XmlDocument = New XmlDocument()
        Try
            ' Load failures are only written to the console. Callers get a document with no
            ' DocumentElement and fall back to their defaults.
            xmlDoc.Load(filePath)
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try

        Return xmlDoc
    End Function

    Public Shared Function GetDefaultCultureName() As String
        ' Load settings from user specific XML settings file
        Dim xmlDoc As XmlDocument = GetXmlRegionSettings()

        Dim node As XmlNode
        Try
            ' With no settings file, the default culture is en-AU.
            node = xmlDoc.DocumentElement.SelectSingleNode("/RegionSettings/DefaultRegion")
        Catch ex As Exception
            '' Fall back to the default
            '' Changed default to Australia
            Return "en-AU"
        End Try

        If node Is Nothing Then Return "en-AU"
        Return node.InnerText
    End Function

    Public Shared Sub InitializeCulture()
        Dim cultureName As String = DetermineCultureName()
        CultureHelper.SetCulture(cultureName)
    End Sub

    '' Tests to determine culture
    Public Shared Function DetermineCultureName() As String
        ' Check if there is a user specific setting file with a user preferred region
        Dim userPreferredRegion As String = GetUserPreferredRegion()
        ' An empty preferred region fails both this check and the one below, so the system culture
        ' is tried next.
        Dim isUserPreferredRegionValid As Boolean = IsCultureCodeValid(userPreferredRegion)

        ' This is read before SetCulture runs, so it is the thread's culture at the time of the
        ' call.
        Dim currentCultureName As String = Thread.CurrentThread.CurrentCulture.Name

        '' 1. User Preferences win always
        If Not String.IsNullOrEmpty(userPreferredRegion) And isUserPreferredRegionValid Then
            Return CultureInfo.GetCultureInfo(userPreferredRegion).Name
        End If

        '' 2. If that fails see if system culture is supported in this application
        '' Uses the default culture
        '' Check language first then check specific culture
        ''    2(a) en  (language)
        ''    2(b) en-US (country)
        '' The first 2 may be wrong since countries can speak multiple languages 
        ''    e.g. Canada can speak English or French
        '' What if country is multilingual like Singapore
        ''    There can be more languages than those listed on 
        ''    msdn.microsoft.com/en-us/library/ms533052(v=vs.85).aspx

        '' Is the current culture supported?
        If IsCultureSupported(currentCultureName) = False Then

            '' 3. We cannot use system settings because it is not supported, use default culture
            Return CultureInfo.GetCultureInfo(GetDefaultCultureName()).Name
        End If

        '' 4. System culture was supported so return it 
        '' Use the current system culture
        Return CultureInfo.GetCultureInfo(currentCultureName).Name
    End Function
    Public Shared Sub RegionalizeDatePicker(ByVal dtPicker As DateTimePicker)
        dtPicker.Format = DateTimePickerFormat.Custom
        ' g_sDateFormat must already be set, because it is applied as a custom pattern.
        dtPicker.CustomFormat = g_sDateFormat
    End Sub
End Class
