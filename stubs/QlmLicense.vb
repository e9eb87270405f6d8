' Stand-in for QlmLicenseLib, the licensing library behind modRegistration (an outside library that can't
' be had here). It validates no key and enables no feature, always, so the program's licence check stays
' in force.
Namespace QlmLicenseLib

    Public Class QlmLicense
        Public Property PublicKey As String

        Public Sub DefineProduct(ByVal productId As Integer, ByVal productName As String, ByVal majorVersion As Integer, ByVal minorVersion As Integer, ByVal encryptionKey As String, ByVal persistenceKey As String)
        End Sub

        ' No key can be read here, so the computer key comes back empty.
        Public Sub ReadKeys(ByVal activationKey As String, ByRef computerKey As String)
            computerKey = ""
        End Sub

        ' An empty answer means valid; this never gives one.
        Public Function ValidateLicenseEx(ByVal computerKey As String, ByVal computerID As String) As String
            Return "The license key is invalid."
        End Function

        Public Function IsFeatureEnabledEx(ByVal featureSet As Integer, ByVal featureMask As Integer) As Boolean
            Return False
        End Function
    End Class

End Namespace
