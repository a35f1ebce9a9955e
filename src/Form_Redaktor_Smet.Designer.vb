<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Redaktor_Smet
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Btn_ok = New System.Windows.Forms.Button()
        Me.K3 = New System.Windows.Forms.NumericUpDown()
        Me.K3_Text = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.K13_Text = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.K13 = New System.Windows.Forms.NumericUpDown()
        Me.K12_Text = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.K12 = New System.Windows.Forms.NumericUpDown()
        Me.K7_Text = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.K7 = New System.Windows.Forms.NumericUpDown()
        Me.K6_Text = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.K6 = New System.Windows.Forms.NumericUpDown()
        Me.K4_Text = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.K4 = New System.Windows.Forms.NumericUpDown()
        Me.Btn_cancel = New System.Windows.Forms.Button()
        CType(Me.K3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.K13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.K12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.K7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.K6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.K4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "K3"
        '
        'Btn_ok
        '
        Me.Btn_ok.Location = New System.Drawing.Point(673, 346)
        Me.Btn_ok.Name = "Btn_ok"
        Me.Btn_ok.Size = New System.Drawing.Size(75, 23)
        Me.Btn_ok.TabIndex = 1
        Me.Btn_ok.Text = "ОК"
        Me.Btn_ok.UseVisualStyleBackColor = True
        '
        'K3
        '
        Me.K3.DecimalPlaces = 2
        Me.K3.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.K3.Location = New System.Drawing.Point(62, 39)
        Me.K3.Maximum = New Decimal(New Integer() {12, 0, 0, 65536})
        Me.K3.Minimum = New Decimal(New Integer() {11, 0, 0, 65536})
        Me.K3.Name = "K3"
        Me.K3.Size = New System.Drawing.Size(65, 20)
        Me.K3.TabIndex = 2
        Me.K3.Value = New Decimal(New Integer() {11, 0, 0, 65536})
        '
        'K3_Text
        '
        Me.K3_Text.Location = New System.Drawing.Point(150, 39)
        Me.K3_Text.Name = "K3_Text"
        Me.K3_Text.Size = New System.Drawing.Size(670, 33)
        Me.K3_Text.TabIndex = 4
        Me.K3_Text.Text = "Исходные требования заказчика к АСУТП предусматривают высокую степень развитости " & _
    "управляющих функций системы"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.K13_Text)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.K13)
        Me.GroupBox1.Controls.Add(Me.K12_Text)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.K12)
        Me.GroupBox1.Controls.Add(Me.K7_Text)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.K7)
        Me.GroupBox1.Controls.Add(Me.K6_Text)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.K6)
        Me.GroupBox1.Controls.Add(Me.K4_Text)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.K4)
        Me.GroupBox1.Controls.Add(Me.K3_Text)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.K3)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(833, 313)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Цели и условия создания АСУТП"
        '
        'K13_Text
        '
        Me.K13_Text.Location = New System.Drawing.Point(150, 260)
        Me.K13_Text.Name = "K13_Text"
        Me.K13_Text.Size = New System.Drawing.Size(670, 33)
        Me.K13_Text.TabIndex = 19
        Me.K13_Text.Text = "Исходные требования заказчика к АСУТП предусматривают высокую степень развитости " & _
    "управляющих функций системы"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(18, 262)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(26, 13)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "K13"
        '
        'K13
        '
        Me.K13.DecimalPlaces = 2
        Me.K13.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.K13.Location = New System.Drawing.Point(62, 260)
        Me.K13.Maximum = New Decimal(New Integer() {13, 0, 0, 65536})
        Me.K13.Minimum = New Decimal(New Integer() {11, 0, 0, 65536})
        Me.K13.Name = "K13"
        Me.K13.Size = New System.Drawing.Size(65, 20)
        Me.K13.TabIndex = 18
        Me.K13.Value = New Decimal(New Integer() {11, 0, 0, 65536})
        '
        'K12_Text
        '
        Me.K12_Text.Location = New System.Drawing.Point(150, 216)
        Me.K12_Text.Name = "K12_Text"
        Me.K12_Text.Size = New System.Drawing.Size(670, 33)
        Me.K12_Text.TabIndex = 16
        Me.K12_Text.Text = "Исходные требования заказчика к АСУТП предусматривают высокую степень развитости " & _
    "управляющих функций системы"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(18, 218)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(26, 13)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "K12"
        '
        'K12
        '
        Me.K12.DecimalPlaces = 2
        Me.K12.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.K12.Location = New System.Drawing.Point(62, 216)
        Me.K12.Maximum = New Decimal(New Integer() {12, 0, 0, 65536})
        Me.K12.Minimum = New Decimal(New Integer() {4, 0, 0, 65536})
        Me.K12.Name = "K12"
        Me.K12.Size = New System.Drawing.Size(65, 20)
        Me.K12.TabIndex = 15
        Me.K12.Value = New Decimal(New Integer() {11, 0, 0, 65536})
        '
        'K7_Text
        '
        Me.K7_Text.Location = New System.Drawing.Point(150, 171)
        Me.K7_Text.Name = "K7_Text"
        Me.K7_Text.Size = New System.Drawing.Size(670, 33)
        Me.K7_Text.TabIndex = 13
        Me.K7_Text.Text = "Исходные требования заказчика к АСУТП предусматривают высокую степень развитости " & _
    "управляющих функций системы"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(18, 173)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "K7"
        '
        'K7
        '
        Me.K7.DecimalPlaces = 2
        Me.K7.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.K7.Location = New System.Drawing.Point(62, 171)
        Me.K7.Maximum = New Decimal(New Integer() {12, 0, 0, 65536})
        Me.K7.Minimum = New Decimal(New Integer() {11, 0, 0, 65536})
        Me.K7.Name = "K7"
        Me.K7.Size = New System.Drawing.Size(65, 20)
        Me.K7.TabIndex = 12
        Me.K7.Value = New Decimal(New Integer() {11, 0, 0, 65536})
        '
        'K6_Text
        '
        Me.K6_Text.Location = New System.Drawing.Point(150, 127)
        Me.K6_Text.Name = "K6_Text"
        Me.K6_Text.Size = New System.Drawing.Size(670, 33)
        Me.K6_Text.TabIndex = 10
        Me.K6_Text.Text = "Исходные требования заказчика к АСУТП предусматривают высокую степень развитости " & _
    "управляющих функций системы"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(18, 129)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "K6"
        '
        'K6
        '
        Me.K6.DecimalPlaces = 2
        Me.K6.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.K6.Location = New System.Drawing.Point(62, 127)
        Me.K6.Maximum = New Decimal(New Integer() {125, 0, 0, 131072})
        Me.K6.Minimum = New Decimal(New Integer() {105, 0, 0, 131072})
        Me.K6.Name = "K6"
        Me.K6.Size = New System.Drawing.Size(65, 20)
        Me.K6.TabIndex = 9
        Me.K6.Value = New Decimal(New Integer() {11, 0, 0, 65536})
        '
        'K4_Text
        '
        Me.K4_Text.Location = New System.Drawing.Point(150, 84)
        Me.K4_Text.Name = "K4_Text"
        Me.K4_Text.Size = New System.Drawing.Size(670, 33)
        Me.K4_Text.TabIndex = 7
        Me.K4_Text.Text = "Исходные требования заказчика к АСУТП предусматривают высокую степень развитости " & _
    "управляющих функций системы"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "K4"
        '
        'K4
        '
        Me.K4.DecimalPlaces = 2
        Me.K4.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.K4.Location = New System.Drawing.Point(62, 84)
        Me.K4.Maximum = New Decimal(New Integer() {13, 0, 0, 65536})
        Me.K4.Minimum = New Decimal(New Integer() {105, 0, 0, 131072})
        Me.K4.Name = "K4"
        Me.K4.Size = New System.Drawing.Size(65, 20)
        Me.K4.TabIndex = 6
        Me.K4.Value = New Decimal(New Integer() {11, 0, 0, 65536})
        '
        'Btn_cancel
        '
        Me.Btn_cancel.Location = New System.Drawing.Point(770, 346)
        Me.Btn_cancel.Name = "Btn_cancel"
        Me.Btn_cancel.Size = New System.Drawing.Size(75, 23)
        Me.Btn_cancel.TabIndex = 6
        Me.Btn_cancel.Text = "Отмена"
        Me.Btn_cancel.UseVisualStyleBackColor = True
        '
        'Form_Redaktor_Smet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(857, 381)
        Me.Controls.Add(Me.Btn_cancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Btn_ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form_Redaktor_Smet"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Редактор смет"
        CType(Me.K3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.K13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.K12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.K7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.K6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.K4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Btn_ok As System.Windows.Forms.Button
    Friend WithEvents K3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents K3_Text As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents K13_Text As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents K13 As System.Windows.Forms.NumericUpDown
    Friend WithEvents K12_Text As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents K12 As System.Windows.Forms.NumericUpDown
    Friend WithEvents K7_Text As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents K7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents K6_Text As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents K6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents K4_Text As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents K4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Btn_cancel As System.Windows.Forms.Button
End Class
