''' <summary>
''' Dialog form whose OK and Cancel handlers set the matching DialogResult before closing, so code
''' that opened it with ShowDialog gets back which button ended it.
''' </summary>
Public Class Dialog_Indikator

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog_Indikator_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
