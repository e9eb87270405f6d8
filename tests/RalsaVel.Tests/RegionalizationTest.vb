' Unit tests for CultureHelper's culture-name validation, plus two tests that only call
' InitializeCulture, GetUserPreferredRegion and GetSupportedCultures and pass unless those throw.
Imports Microsoft.VisualStudio.TestTools.UnitTesting


<TestClass()> Public Class RegionalizationTest

    <TestMethod()> Public Sub IsCultureCodeValid_Invalidates_GibberishCultureName()
        Dim isValid As Boolean = CultureHelper.IsCultureCodeValid("alienCountry")
        Assert.AreEqual(isValid, False, "Invalid culture name has been validated!")
    End Sub

    <TestMethod()> Public Sub IsCultureCodeValid_Validates_ValidCultureName()
        Dim isValid As Boolean = CultureHelper.IsCultureCodeValid("en")
        Assert.IsTrue(isValid, "Invalid culture name has been validated!")
    End Sub

    ''' <summary>
    ''' No assertion follows, so the test passes whenever InitializeCulture returns without an
    ''' exception.
    ''' </summary>
    <TestMethod()> Public Sub InitializeCulture_UsesWindows()
        CultureHelper.InitializeCulture()
    End Sub

    <TestMethod()> Public Sub Deserialize_Region_Settings_In_BC_Works()
        Dim preferredRegion As String = CultureHelper.GetUserPreferredRegion
        Dim listOfCultures = CultureHelper.GetSupportedCultures
    End Sub

End Class
