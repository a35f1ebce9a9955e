<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog_refresh
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.specification = New System.Windows.Forms.ComboBox()
        Me.obnovit_po_statusu = New System.Windows.Forms.CheckBox()
        Me.status = New System.Windows.Forms.ComboBox()
        Me.vse_spec = New System.Windows.Forms.RadioButton()
        Me.odna_spec = New System.Windows.Forms.RadioButton()
        Me.videlen_elemeti = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Сбросить_Формат_Текста = New System.Windows.Forms.CheckBox()
        Me.Обновить_наценку = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(200, 232)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "ОК"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Отмена"
        '
        'specification
        '
        Me.specification.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.specification.FormattingEnabled = True
        Me.specification.Location = New System.Drawing.Point(142, 52)
        Me.specification.Name = "specification"
        Me.specification.Size = New System.Drawing.Size(186, 21)
        Me.specification.TabIndex = 2
        '
        'obnovit_po_statusu
        '
        Me.obnovit_po_statusu.AutoSize = True
        Me.obnovit_po_statusu.Location = New System.Drawing.Point(18, 142)
        Me.obnovit_po_statusu.Name = "obnovit_po_statusu"
        Me.obnovit_po_statusu.Size = New System.Drawing.Size(131, 17)
        Me.obnovit_po_statusu.TabIndex = 4
        Me.obnovit_po_statusu.Text = "Обновить по статусу"
        Me.obnovit_po_statusu.UseVisualStyleBackColor = True
        '
        'status
        '
        Me.status.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.status.FormattingEnabled = True
        Me.status.Location = New System.Drawing.Point(155, 142)
        Me.status.Name = "status"
        Me.status.Size = New System.Drawing.Size(181, 21)
        Me.status.TabIndex = 5
        '
        'vse_spec
        '
        Me.vse_spec.AutoSize = True
        Me.vse_spec.Location = New System.Drawing.Point(10, 27)
        Me.vse_spec.Name = "vse_spec"
        Me.vse_spec.Size = New System.Drawing.Size(120, 17)
        Me.vse_spec.TabIndex = 6
        Me.vse_spec.TabStop = True
        Me.vse_spec.Text = "все спецификации"
        Me.vse_spec.UseVisualStyleBackColor = True
        '
        'odna_spec
        '
        Me.odna_spec.AutoSize = True
        Me.odna_spec.Location = New System.Drawing.Point(10, 53)
        Me.odna_spec.Name = "odna_spec"
        Me.odna_spec.Size = New System.Drawing.Size(126, 17)
        Me.odna_spec.TabIndex = 7
        Me.odna_spec.TabStop = True
        Me.odna_spec.Text = "одна спецификация"
        Me.odna_spec.UseVisualStyleBackColor = True
        '
        'videlen_elemeti
        '
        Me.videlen_elemeti.AutoSize = True
        Me.videlen_elemeti.Location = New System.Drawing.Point(10, 79)
        Me.videlen_elemeti.Name = "videlen_elemeti"
        Me.videlen_elemeti.Size = New System.Drawing.Size(143, 17)
        Me.videlen_elemeti.TabIndex = 8
        Me.videlen_elemeti.TabStop = True
        Me.videlen_elemeti.Text = "выделенные элементы"
        Me.videlen_elemeti.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.vse_spec)
        Me.GroupBox1.Controls.Add(Me.videlen_elemeti)
        Me.GroupBox1.Controls.Add(Me.specification)
        Me.GroupBox1.Controls.Add(Me.odna_spec)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(341, 105)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Область обновления"
        '
        'Сбросить_Формат_Текста
        '
        Me.Сбросить_Формат_Текста.AutoSize = True
        Me.Сбросить_Формат_Текста.Checked = True
        Me.Сбросить_Формат_Текста.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Сбросить_Формат_Текста.Location = New System.Drawing.Point(18, 209)
        Me.Сбросить_Формат_Текста.Name = "Сбросить_Формат_Текста"
        Me.Сбросить_Формат_Текста.Size = New System.Drawing.Size(201, 17)
        Me.Сбросить_Формат_Текста.TabIndex = 10
        Me.Сбросить_Формат_Текста.Text = "Сбросить форматирование текста"
        Me.Сбросить_Формат_Текста.UseVisualStyleBackColor = True
        '
        'Обновить_наценку
        '
        Me.Обновить_наценку.AutoSize = True
        Me.Обновить_наценку.Location = New System.Drawing.Point(18, 186)
        Me.Обновить_наценку.Name = "Обновить_наценку"
        Me.Обновить_наценку.Size = New System.Drawing.Size(119, 17)
        Me.Обновить_наценку.TabIndex = 11
        Me.Обновить_наценку.Text = "Обновить наценку"
        Me.Обновить_наценку.UseVisualStyleBackColor = True
        '
        'Dialog_refresh
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(360, 277)
        Me.Controls.Add(Me.Обновить_наценку)
        Me.Controls.Add(Me.Сбросить_Формат_Текста)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.status)
        Me.Controls.Add(Me.obnovit_po_statusu)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog_refresh"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Обновление спецификаций"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents specification As System.Windows.Forms.ComboBox
    Friend WithEvents obnovit_po_statusu As System.Windows.Forms.CheckBox
    Friend WithEvents status As System.Windows.Forms.ComboBox
    Friend WithEvents vse_spec As System.Windows.Forms.RadioButton
    Friend WithEvents odna_spec As System.Windows.Forms.RadioButton
    Friend WithEvents videlen_elemeti As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Сбросить_Формат_Текста As System.Windows.Forms.CheckBox
    Friend WithEvents Обновить_наценку As System.Windows.Forms.CheckBox

End Class
