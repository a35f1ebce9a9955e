<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.btn_exit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.btn_exit.Location = New System.Drawing.Point(12, 12)
        Me.btn_exit.Name = "btn_exit"
        Me.btn_exit.Size = New System.Drawing.Size(75, 23)
        Me.btn_exit.Text = "Выход"
        Me.Controls.Add(Me.btn_exit)
        Me.Name = "Form1"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents btn_exit As System.Windows.Forms.Button
End Class
