''' <summary>
''' Fills the status list from the settings sheet's TablStatus table on load, then closes with OK or
''' Cancel so the caller can read the choice.
''' </summary>
Public Class Dialog_refresh

    ' OK button inside the form.
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' The user clicked on 
        ' Cancel button in the form.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog_refresh_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The empty item is added first, ahead of every table value.
        status.Items.Add("")
        ' The active workbook must hold this sheet and table, or loading throws.
        With CType(Globals.ThisAddIn.Application.ActiveWorkbook.Sheets("settings").ListObjects("TablStatus"), Microsoft.Office.Interop.Excel.ListObject)
            For i = 1 To .ListRows.Count Step 1
                ' Only the first column of each data row is taken, in table order.
                status.Items.Add(.DataBodyRange(i, 1).Value)
            Next
        End With
    End Sub
End Class
