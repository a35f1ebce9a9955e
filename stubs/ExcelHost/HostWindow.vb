' Stand-in for Excel's window: the add-in's ribbon as Windows Forms controls, the sheet tabs and a grid
' of the active sheet; selecting, typing, double-clicking and saving go through the Application's user actions.
Imports System.Windows.Forms
Imports Microsoft.Office.Tools.Ribbon
Imports XL = Microsoft.Office.Interop.Excel

Namespace ExcelHost
    Public Class HostWindow
        Inherits Form
        Private ReadOnly _app As XL.Application
        Private ReadOnly _ribbon As New TabControl With {.Dock = DockStyle.Top, .Height = 175}
        Private ReadOnly _sheets As New ToolStrip With {.Dock = DockStyle.Bottom}
        Private ReadOnly _grid As New DataGridView With {.Dock = DockStyle.Fill, .VirtualMode = True, .AllowUserToAddRows = False}
        Private _shown As Object, _syncing As Boolean

        Public Sub New(ByVal app As XL.Application)
            _app = app
            Text = "Excel (stand-in)"
            Width = 1200 : Height = 800
            Controls.Add(_grid) : Controls.Add(_sheets) : Controls.Add(_ribbon)
            Dim save As New ToolStripButton("Сохранить")
            AddHandler save.Click, Sub() _app.UserSave(_app.ActiveWorkbook)
            _sheets.Items.Add(save)
            For Each rb In RibbonCollectionBase.HostRibbons
                For Each rtab In rb.Tabs
                    Dim page As New TabPage(rtab.Label)
                    Dim flow As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .WrapContents = False}
                    For Each g In rtab.Groups
                        flow.Controls.Add(MakeGroup(g))
                    Next
                    page.Controls.Add(flow)
                    _ribbon.TabPages.Add(page)
                Next
            Next
            ' The grid shows only columns A to Z and rows 1 to 100, where a worksheet in current
            ' Excel has 16,384 columns and 1,048,576 rows; ShowSelection clips the sheet's
            ' selection to this block.
            _grid.ColumnCount = 26 : _grid.RowCount = 100
            For c = 0 To 25
                _grid.Columns(c).HeaderText = ChrW(65 + c)
            Next
            AddHandler _grid.CellValueNeeded, AddressOf GridValueNeeded
            AddHandler _grid.CellValuePushed, AddressOf GridValuePushed
            AddHandler _grid.CellDoubleClick, AddressOf GridDoubleClick
            AddHandler _grid.SelectionChanged, AddressOf GridSelectionChanged
            Dim t As New Timer With {.Interval = 500}
            AddHandler t.Tick, Sub() RefreshView()
            t.Start()
        End Sub

        Private Function MakeGroup(ByVal g As RibbonControl) As Control
            Dim box As New GroupBox With {.Text = g.Label, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
            ' Columns of up to three controls, a separator starts a new one (Mono sizes a wrapping panel too narrow).
            Dim flow As New FlowLayoutPanel With {.Location = New Point(4, 16), .AutoSize = True, .WrapContents = False}
            Dim col As FlowLayoutPanel = Nothing
            For Each item In g.Items
                ' Every control is stacked three to a column, and ControlSize is ignored, whereas
                ' Office gives a large control the full height of its group.
                If col Is Nothing OrElse col.Controls.Count = 3 OrElse TypeOf item Is RibbonSeparator Then
                    col = New FlowLayoutPanel With {.AutoSize = True, .FlowDirection = FlowDirection.TopDown, .WrapContents = False}
                    flow.Controls.Add(col)
                End If
                If Not TypeOf item Is RibbonSeparator Then col.Controls.Add(MakeControl(item))
            Next
            box.Controls.Add(flow)
            Return box
        End Function

        Private Function MakeControl(ByVal item As RibbonControl) As Control
            Dim c As Control
            If TypeOf item Is RibbonButton Then
                Dim b As New Button With {.AutoSize = True}
                AddHandler b.Click, Sub() CType(item, RibbonButton).PerformClick()
                c = b
            ElseIf TypeOf item Is RibbonEditBox Then
                Dim t As New TextBox With {.Width = 80}
                AddHandler t.Leave, Sub() If t.Text <> CType(item, RibbonEditBox).Text Then CType(item, RibbonEditBox).UserSetText(t.Text)
                c = t
            ElseIf TypeOf item Is RibbonDropDown Then
                Dim dd = CType(item, RibbonDropDown)
                Dim cb As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 120}
                For Each i In dd.Items
                    cb.Items.Add(i.Label)
                Next
                AddHandler cb.SelectionChangeCommitted, Sub() dd.UserSelect(cb.SelectedIndex)
                c = cb
            ElseIf TypeOf item Is RibbonButtonGroup Then
                Dim row As New FlowLayoutPanel With {.AutoSize = True, .WrapContents = False}
                For Each sub_item In item.Items
                    row.Controls.Add(MakeControl(sub_item))
                Next
                Return row
            ElseIf TypeOf item Is RibbonMenu Then
                ' Only RibbonButton items become menu entries, so any other kind of control inside
                ' the menu is left out, unlike Office, which shows them in the menu too.
                Dim menu As New ContextMenuStrip()
                For Each sub_item In item.Items.OfType(Of RibbonButton)()
                    Dim mi As New ToolStripMenuItem(sub_item.Label)
                    Dim b = sub_item
                    AddHandler mi.Click, Sub() b.PerformClick()
                    AddHandler b.Changed, Sub() mi.Enabled = b.Enabled
                    mi.Enabled = b.Enabled
                    menu.Items.Add(mi)
                Next
                Dim btn As New Button With {.AutoSize = True}
                AddHandler btn.Click, Sub() menu.Show(btn, 0, btn.Height)
                c = btn
            Else
                ' Any other control type, such as a RibbonLabel, becomes a plain text label.
                c = New Label With {.AutoSize = True}
            End If
            Dim sync = Sub()
                           ' Images are not drawn, so a control with no label, or with ShowLabel
                           ' off, shows its ScreenTip (SuperTip if that is Nothing) as its text,
                           ' where Office shows tips only on hover.
                           c.Text = If(TypeOf item Is RibbonEditBox, CType(item, RibbonEditBox).Text, If(String.IsNullOrWhiteSpace(item.Label) OrElse Not item.ShowLabel, If(item.ScreenTip, item.SuperTip), item.Label))
                           If TypeOf item Is RibbonDropDown Then
                               Dim cb = CType(c, ComboBox), dd = CType(item, RibbonDropDown)
                               If dd.SelectedItemIndex < cb.Items.Count Then cb.SelectedIndex = dd.SelectedItemIndex
                           End If
                           c.Enabled = item.Enabled
                           c.Visible = item.Visible
                       End Sub
            AddHandler item.Changed, Sub() sync()
            sync()
            Return c
        End Function

        Private ReadOnly Property Sheet As Object
            Get
                Return _app.ActiveSheet
            End Get
        End Property

        ' Sheet tabs follow the active workbook; the grid repaints.
        Private Sub RefreshView()
            Dim wb As Object = _app.ActiveWorkbook
            If wb Is Nothing Then Return
            Dim names As New List(Of String)
            For i = 1 To wb.Worksheets.Count
                If wb.Worksheets(i).Visible = XL.XlSheetVisibility.xlSheetVisible Then names.Add(wb.Worksheets(i).Name)
            Next
            Dim current = _sheets.Items.OfType(Of ToolStripButton)().Skip(1).Select(Function(b) b.Text).ToList()
            If Not current.SequenceEqual(names) Then
                While _sheets.Items.Count > 1
                    _sheets.Items.RemoveAt(1)
                End While
                For Each n In names
                    Dim b As New ToolStripButton(n)
                    Dim name = n
                    AddHandler b.Click, Sub() _app.UserActivateSheet(_app.ActiveWorkbook.Worksheets(name))
                    _sheets.Items.Add(b)
                Next
            End If
            For Each b In _sheets.Items.OfType(Of ToolStripButton)().Skip(1)
                b.Checked = (b.Text = Sheet.Name)
            Next
            If _shown IsNot Sheet Then _shown = Sheet
            ShowSelection()
            _grid.Invalidate()
        End Sub

        ' The grid marks the sheet's selection (also one the add-in set), without raising SelectionChange.
        Private Sub ShowSelection()
            Dim ws = TryCast(Sheet, XL.Worksheet)
            If ws Is Nothing OrElse _grid.IsCurrentCellInEditMode Then Return
            Dim s = ws.Selection, a = ws.ActiveCell
            Dim r2 = Math.Min(s.R2, _grid.RowCount), c2 = Math.Min(s.C2, _grid.ColumnCount)
            If GridBlock().SequenceEqual({s.R1, s.C1, r2, c2}) OrElse s.R1 > r2 OrElse s.C1 > c2 Then Return
            _syncing = True
            _grid.CurrentCell = _grid(Math.Min(a.Column, c2) - 1, Math.Min(a.Row, r2) - 1)
            For r = s.R1 To r2
                For c = s.C1 To c2
                    _grid(c - 1, r - 1).Selected = True
                Next
            Next
            _syncing = False
        End Sub

        ' First row, first column, last row, last column (1-based) around the grid's selected cells.
        Private Function GridBlock() As Integer()
            Dim cells = _grid.SelectedCells.Cast(Of DataGridViewCell)()
            If Not cells.Any() Then Return {}
            Return {cells.Min(Function(x) x.RowIndex) + 1, cells.Min(Function(x) x.ColumnIndex) + 1, cells.Max(Function(x) x.RowIndex) + 1, cells.Max(Function(x) x.ColumnIndex) + 1}
        End Function

        Private Sub GridValueNeeded(ByVal sender As Object, ByVal e As DataGridViewCellValueEventArgs)
            If TypeOf Sheet Is XL.Worksheet Then e.Value = Sheet.Cells(e.RowIndex + 1, e.ColumnIndex + 1).Text
        End Sub

        Private Sub GridValuePushed(ByVal sender As Object, ByVal e As DataGridViewCellValueEventArgs)
            ' Mono's grid also opens an editor on a click on the current cell; left unchanged, it writes nothing.
            If CStr(If(e.Value, "")) = Sheet.Cells(e.RowIndex + 1, e.ColumnIndex + 1).Text Then Return
            Try
                _app.UserType(Sheet, e.RowIndex + 1, e.ColumnIndex + 1, CStr(If(e.Value, "")))
            Catch ex As Runtime.InteropServices.COMException
                MessageBox.Show(ex.Message, Text)
            End Try
        End Sub

        Private Sub GridDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim sh = Sheet
            ' Mono's grid opens an editor on the second click itself: it goes when the add-in cancelled or left the sheet.
            If _app.UserDoubleClick(sh, e.RowIndex + 1, e.ColumnIndex + 1) OrElse Sheet IsNot sh Then _grid.CancelEdit() Else _grid.BeginEdit(True)
        End Sub

        Private Sub GridSelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dim b = GridBlock()
            If Not _syncing AndAlso b.Length > 0 AndAlso TypeOf Sheet Is XL.Worksheet Then _app.UserSelect(Sheet, b(0), b(1), b(2) - b(0) + 1, b(3) - b(1) + 1)
        End Sub
    End Class
End Namespace
