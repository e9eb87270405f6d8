''' <summary>
''' A form whose calculate button only closes it.
''' </summary>
Public Class TestFees

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        Me.Close()
    End Sub

End Class
