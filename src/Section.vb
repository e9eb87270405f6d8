''' <summary>
''' A named list carrying a commented flag, where equality and hashing go by name, plus a comparer
''' that orders sections by name without regard to case.
''' </summary>
Public Class Section
    Inherits ArrayList
    Public Name As String
    Public IsCommented As Boolean

    Sub New(ByVal SectionName As String, Optional ByVal SectionIsCommented As Boolean = False)
        Name = SectionName
        IsCommented = SectionIsCommented
    End Sub

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        If obj Is Nothing OrElse Not Me.GetType Is obj.GetType Then
            Return False
        End If

        Dim sectionObj As Section = CType(obj, Section)
        ' Sections with the same name but different IsCommented values are unequal, and the items
        ' held in the list are never compared.
        Return Me.Name = sectionObj.Name And IsCommented = sectionObj.IsCommented
    End Function

    Public Overrides Function GetHashCode() As Integer
        Dim sectionName As String
        sectionName = Me.Name
        ' Hashes on Name alone, so equal sections always hash alike.
        Return sectionName.GetHashCode
    End Function

End Class

Public Class SectionComparer
    Implements IComparer

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
     Implements System.Collections.IComparer.Compare
        Dim name1, name2 As String
        ' Name is bound late, so any object with a Name member can be passed; "Beta" and "alpha"
        ' compare as "beta" and "alpha", putting alpha first.
        name1 = LCase(x.Name)
        name2 = LCase(y.Name)
        Return name1.CompareTo(name2)
    End Function
End Class
