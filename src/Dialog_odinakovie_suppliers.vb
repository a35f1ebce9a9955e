''' <summary>
''' Closes with an OK result when its OK button is clicked, for a modal caller.
''' </summary>
Public Class Dialog_odinakovie_suppliers

    ' OK button inside the form.
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
