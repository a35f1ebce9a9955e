<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormFind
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.article = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.description = New System.Windows.Forms.TextBox
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Btn_Find = New System.Windows.Forms.Button
        Me.Specification = New System.Windows.Forms.ComboBox
        Me.Btn_add = New System.Windows.Forms.Button
        Me.label_naideno = New System.Windows.Forms.Label
        Me.Suppliers = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'article
        '
        Me.article.Location = New System.Drawing.Point(113, 16)
        Me.article.Name = "article"
        Me.article.Size = New System.Drawing.Size(201, 20)
        Me.article.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Артикул"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Описание"
        '
        'description
        '
        Me.description.Location = New System.Drawing.Point(113, 42)
        Me.description.Name = "description"
        Me.description.Size = New System.Drawing.Size(201, 20)
        Me.description.TabIndex = 3
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightCyan
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView1.Location = New System.Drawing.Point(0, 130)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.ShowEditingIcon = False
        Me.DataGridView1.Size = New System.Drawing.Size(784, 489)
        Me.DataGridView1.StandardTab = True
        Me.DataGridView1.TabIndex = 5
        '
        'Btn_Find
        '
        Me.Btn_Find.Location = New System.Drawing.Point(15, 101)
        Me.Btn_Find.Name = "Btn_Find"
        Me.Btn_Find.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Find.TabIndex = 6
        Me.Btn_Find.Text = "Найти"
        Me.Btn_Find.UseVisualStyleBackColor = True
        '
        'Specification
        '
        Me.Specification.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Specification.FormattingEnabled = True
        Me.Specification.Location = New System.Drawing.Point(3, 32)
        Me.Specification.Name = "Specification"
        Me.Specification.Size = New System.Drawing.Size(174, 21)
        Me.Specification.TabIndex = 7
        '
        'Btn_add
        '
        Me.Btn_add.Location = New System.Drawing.Point(3, 3)
        Me.Btn_add.Name = "Btn_add"
        Me.Btn_add.Size = New System.Drawing.Size(174, 23)
        Me.Btn_add.TabIndex = 8
        Me.Btn_add.Text = "Добавить в спецификацию:"
        Me.Btn_add.UseVisualStyleBackColor = True
        '
        'label_naideno
        '
        Me.label_naideno.AutoSize = True
        Me.label_naideno.Location = New System.Drawing.Point(110, 106)
        Me.label_naideno.Name = "label_naideno"
        Me.label_naideno.Size = New System.Drawing.Size(94, 13)
        Me.label_naideno.TabIndex = 10
        Me.label_naideno.Text = "Всего найдено: 0"
        '
        'Suppliers
        '
        Me.Suppliers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Suppliers.FormattingEnabled = True
        Me.Suppliers.Location = New System.Drawing.Point(113, 70)
        Me.Suppliers.Name = "Suppliers"
        Me.Suppliers.Size = New System.Drawing.Size(201, 21)
        Me.Suppliers.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Производитель"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Btn_add)
        Me.Panel1.Controls.Add(Me.Specification)
        Me.Panel1.Location = New System.Drawing.Point(588, 15)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(183, 60)
        Me.Panel1.TabIndex = 13
        '
        'FormFind
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 619)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Suppliers)
        Me.Controls.Add(Me.label_naideno)
        Me.Controls.Add(Me.Btn_Find)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.description)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.article)
        Me.Name = "FormFind"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Поиск"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents article As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents description As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Btn_Find As System.Windows.Forms.Button
    Friend WithEvents Specification As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_add As System.Windows.Forms.Button
    Friend WithEvents label_naideno As System.Windows.Forms.Label
    Friend WithEvents Suppliers As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
