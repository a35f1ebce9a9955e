<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_about
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_about))
        Me.Btn_ok = New System.Windows.Forms.Button()
        Me.Lab_sn = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Lab_version = New System.Windows.Forms.Label()
        Me.Lab_publication = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LinkLab_site = New System.Windows.Forms.LinkLabel()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Btn_ok
        '
        Me.Btn_ok.Location = New System.Drawing.Point(363, 204)
        Me.Btn_ok.Name = "Btn_ok"
        Me.Btn_ok.Size = New System.Drawing.Size(75, 23)
        Me.Btn_ok.TabIndex = 4
        Me.Btn_ok.Text = "ОК"
        Me.Btn_ok.UseVisualStyleBackColor = True
        '
        'Lab_sn
        '
        Me.Lab_sn.Location = New System.Drawing.Point(180, 147)
        Me.Lab_sn.Name = "Lab_sn"
        Me.Lab_sn.Size = New System.Drawing.Size(204, 42)
        Me.Lab_sn.TabIndex = 5
        Me.Lab_sn.Text = "Серийный номер:"
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(150, 150)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.Location = New System.Drawing.Point(180, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "DalroZo 2015"
        '
        'Lab_version
        '
        Me.Lab_version.AutoSize = True
        Me.Lab_version.Location = New System.Drawing.Point(180, 39)
        Me.Lab_version.Name = "Lab_version"
        Me.Lab_version.Size = New System.Drawing.Size(47, 13)
        Me.Lab_version.TabIndex = 11
        Me.Lab_version.Text = "Версия:"
        '
        'Lab_publication
        '
        Me.Lab_publication.AutoSize = True
        Me.Lab_publication.Location = New System.Drawing.Point(180, 66)
        Me.Lab_publication.Name = "Lab_publication"
        Me.Lab_publication.Size = New System.Drawing.Size(47, 13)
        Me.Lab_publication.TabIndex = 12
        Me.Lab_publication.Text = "Сборка:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(180, 93)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Web-сайт:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(180, 120)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "E-Mail:"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(242, 120)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(103, 13)
        Me.LinkLabel2.TabIndex = 17
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "info@vendor.example"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 204)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(254, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Vendor© 2012-2015. Все права защищены."
        '
        'LinkLab_site
        '
        Me.LinkLab_site.AutoSize = True
        Me.LinkLab_site.Location = New System.Drawing.Point(242, 93)
        Me.LinkLab_site.Name = "LinkLab_site"
        Me.LinkLab_site.Size = New System.Drawing.Size(95, 13)
        Me.LinkLab_site.TabIndex = 19
        Me.LinkLab_site.TabStop = True
        Me.LinkLab_site.Text = "www.vendor.example"
        '
        'Form_about
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 239)
        Me.Controls.Add(Me.LinkLab_site)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Lab_publication)
        Me.Controls.Add(Me.Lab_version)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Lab_sn)
        Me.Controls.Add(Me.Btn_ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_about"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "О программе DalroZo"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Btn_ok As System.Windows.Forms.Button
    Friend WithEvents Lab_sn As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Lab_version As System.Windows.Forms.Label
    Friend WithEvents Lab_publication As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LinkLab_site As System.Windows.Forms.LinkLabel
End Class
