' Stand-in for Microsoft Excel's object model (Microsoft.Office.Interop.Excel): tables (ListObjects,
' ListObject, ListRows/ListRow, ListColumns/ListColumn). The table's shape is kept here; its cells
' are the sheet's cells in ClosedXML.
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel
    Public Class ListObjects
        Implements IEnumerable
        Private ReadOnly _ws As Worksheet
        Friend Sub New(ByVal ws As Worksheet)
            _ws = ws
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return _ws.Tables.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal Index As Object) As ListObject
            Get
                Return ByNameOrIndex(_ws.Tables, Index, Function(x) x.Name)
            End Get
        End Property
        ''' <summary>
        ''' SourceType, LinkSource and Destination are ignored, so only a range source is handled;
        ''' Excel can also build a table from an external source.
        ''' </summary>
        Public Function Add(Optional ByVal SourceType As Object = Nothing, Optional ByVal Source As Object = Nothing, Optional ByVal LinkSource As Object = Nothing, Optional ByVal XlListObjectHasHeaders As Object = Nothing,
                            Optional ByVal Destination As Object = Nothing, Optional ByVal TableStyleName As Object = Nothing) As ListObject
            Dim r = If(TypeOf Source Is Range, DirectCast(Source, Range), _ws.Selection)
            If _ws.Tables.Any(Function(t) t.Hr <= r.R2 AndAlso t.LastRow >= r.R1 AndAlso t.C1 <= r.C2 AndAlso t.C2 >= r.C1) Then Throw Fail("Диапазон не может перекрывать другую таблицу.")
            ' Any value other than 2 counts as having headers, including an omitted argument and
            ' xlGuess; Excel guesses from the data whether the first row holds headers.
            Dim hdr = None(XlListObjectHasHeaders) OrElse CInt(XlListObjectHasHeaders) <> 2
            If Not hdr Then _ws.InsertCells(r.R1, r.C1, r.R1, r.C2, True)
            Dim k = 1
            While _ws.Wb.FindTable("Таблица" & k) IsNot Nothing
                k += 1
            End While
            Dim lo As New ListObject(_ws, "Таблица" & k, r.R1, r.C1, r.C2, If(hdr, r.R2 - r.R1, r.R2 - r.R1 + 1))
            If Not None(TableStyleName) Then lo.TableStyle = TableStyleName
            For c = r.C1 To r.C2
                If _ws.XS.Cell(r.R1, c).IsEmpty() Then _ws.XS.Cell(r.R1, c).Value = "Столбец" & (c - r.C1 + 1)
            Next
            _ws.Tables.Add(lo)
            _ws.Wb.Dirty()
            Return lo
        End Function
        Public Function AddEx(Optional ByVal SourceType As Object = Nothing, Optional ByVal Source As Object = Nothing, Optional ByVal LinkSource As Object = Nothing, Optional ByVal XlListObjectHasHeaders As Object = Nothing,
                              Optional ByVal Destination As Object = Nothing, Optional ByVal TableStyleName As Object = Nothing) As ListObject
            Return Add(SourceType, Source, LinkSource, XlListObjectHasHeaders, Destination, TableStyleName)
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _ws.Tables.ToList().GetEnumerator()
        End Function
    End Class

    ' Header at row Hr, columns C1..C2, N data rows (an empty table keeps one empty row), then the
    ' totals row when shown.
    Public Class ListObject
        Friend Ws As Worksheet, Hr As Integer, C1 As Integer, C2 As Integer, N As Integer, Totals As Boolean, NeedRow As Boolean
        ' Calculated-column formulas by column position: the formula as written, or its R1C1 form.
        Friend ReadOnly ColFormulas As New Dictionary(Of Integer, String)
        Private _name As String
        Public Property TableStyle As Object = "TableStyleMedium2"
        Public Property ShowTableStyleRowStripes As Boolean = True

        Friend Sub New(ByVal ws As Worksheet, ByVal name As String, ByVal hr As Integer, ByVal c1 As Integer, ByVal c2 As Integer, ByVal n As Integer)
            Me.Ws = ws : _name = name : Me.Hr = hr : Me.C1 = c1 : Me.C2 = c2 : Me.N = n
        End Sub
        Friend ReadOnly Property LastRow As Integer
            Get
                Return Hr + Math.Max(N, 1) + If(Totals, 1, 0)
            End Get
        End Property
        Friend Function Contains(ByVal r As Integer, ByVal c As Integer) As Boolean
            Return r >= Hr AndAlso r <= LastRow AndAlso c >= C1 AndAlso c <= C2
        End Function
        Friend Function ColIndex(ByVal name As String) As Integer
            For c = C1 To C2
                If String.Equals(Ws.XS.Cell(Hr, c).GetFormattedString().Trim(), name.Trim(), StringComparison.OrdinalIgnoreCase) Then Return c - C1 + 1
            Next
            Return 0
        End Function

        Public Property Name As String
            Get
                Return _name
            End Get
            Set(ByVal value As String)
                ' Only a duplicate name is rejected here; Excel also refuses names that are not
                ' valid names, such as ones with spaces or ones that read as cell references.
                Dim other = Ws.Wb.FindTable(value)
                If other IsNot Nothing AndAlso other IsNot Me Then Throw Fail("Имя таблицы уже существует.")
                ' Excel rewrites the formulas that name the table.
                For Each sh In Ws.Wb.Items.OfType(Of Worksheet)()
                    For Each kv In sh.SFormulas.ToList()
                        sh.SFormulas(kv.Key) = Text.RegularExpressions.Regex.Replace(kv.Value, "(?i)(?<![\w.])" & Text.RegularExpressions.Regex.Escape(_name) & "(?![\w.])", value.Replace("$", "$$"))
                    Next
                Next
                _name = value
                Ws.Wb.Dirty()
            End Set
        End Property
        Public ReadOnly Property DataBodyRange As Range
            Get
                Return If(N = 0, Nothing, New Range(Ws, Hr + 1, C1, Hr + N, C2))
            End Get
        End Property
        Public ReadOnly Property ListRows As ListRows
            Get
                Return New ListRows(Me)
            End Get
        End Property
        Public ReadOnly Property ListColumns As ListColumns
            Get
                Return New ListColumns(Me)
            End Get
        End Property
        ' Turning totals on takes the row below the table (moving cells down if it is not empty)
        ' and writes "Итог" in the first column.
        Public Property ShowTotals As Boolean
            Get
                Return Totals
            End Get
            Set(ByVal v As Boolean)
                If v = Totals Then Return
                Dim r = Hr + Math.Max(N, 1) + 1
                If v Then
                    If Not Ws.XS.Range(r, C1, r, C2).IsEmpty() Then Ws.InsertCells(r, C1, r, C2, True)
                    Totals = True
                    ' Only the label is written here; Excel also puts a calculation in the last
                    ' column when the totals row is turned on.
                    Ws.XS.Cell(r, C1).Value = "Итог"
                Else
                    Call New Range(Ws, r, C1, r, C2).ClearContents()
                    Totals = False
                End If
                Ws.Wb.Dirty(Me)
            End Set
        End Property
        ' The cells stay; formulas keep their A1 form.

        ' A formula written to exactly one column's data body makes it a calculated column.
        Friend Sub NoteColumnFormula(ByVal r As Range, ByVal written As String, ByVal rel As String)
            If N = 0 OrElse r.C1 <> r.C2 OrElse r.C1 < C1 OrElse r.C1 > C2 OrElse r.R1 <> Hr + 1 OrElse r.R2 <> Hr + N Then Return
            ColFormulas(r.C1 - C1 + 1) = If(written, "R1C1:" & rel)
        End Sub
        Friend Sub FillRow(ByVal row As Integer)
            For Each k In ColFormulas.Keys
                FillCell(row, k)
            Next
        End Sub
        Friend Sub FillCell(ByVal row As Integer, ByVal ci As Integer)
            Dim f = ColFormulas(ci)
            If f.StartsWith("R1C1:", StringComparison.Ordinal) Then Ws.XS.Cell(row, C1 + ci - 1).FormulaR1C1 = f.Substring(5) Else Ws.ApplyFormula(row, C1 + ci - 1, f)
        End Sub
        ' A new row (at data position pos, or at the end) moves the cells below it down, takes the
        ' formats of the row above and the calculated columns' formulas.
        Friend Function AddRow(ByVal pos As Integer) As ListRow
            Dim row As Integer
            If N = 0 Then
                row = Hr + 1
                N = 1
            Else
                If pos < 1 OrElse pos > N Then pos = N + 1
                row = Hr + pos
                Dim n0 = N
                Dim below = LastRow + 1
                If pos = N + 1 AndAlso Ws.XS.Range(below, C1, Math.Max(below, Ws.UsedRowCount), C2).IsEmpty() Then
                    ' Nothing below the table: only the totals row moves down (ClosedXML's insert is slow).
                    Dim moved As New Dictionary(Of Integer, String)
                    If Totals Then
                        For c = C1 To C2
                            Dim f As String = Nothing, k = Worksheet.Key(below - 1, c)
                            Ws.XS.Cell(below, c).CopyFrom(Ws.XS.Cell(below - 1, c))
                            Ws.XS.Cell(below - 1, c).Clear()
                            If Ws.SFormulas.TryGetValue(k, f) Then Ws.SFormulas.Remove(k) : moved(c) = f
                        Next
                    End If
                    N = n0 + 1
                    For Each kv In moved : Ws.ApplyFormula(below, kv.Key, kv.Value) : Next
                    Ws.Wb.Dirty(Me)
                Else
                    Ws.InsertCells(row, C1, row, C2, True)
                End If
                N = n0 + 1
                Dim srcRow = If(row > Hr + 1, row - 1, row + 1)
                For c = C1 To C2
                    Ws.XS.Cell(row, c).Style = Ws.XS.Cell(srcRow, c).Style
                Next
            End If
            FillRow(row)
            Ws.Wb.Dirty(Me)
            Return New ListRow(Me, row - Hr)
        End Function
        Friend Sub DeleteRow(ByVal i As Integer)
            If i < 1 OrElse i > N Then Throw BadIndex()
            If N = 1 Then
                Call New Range(Ws, Hr + 1, C1, Hr + 1, C2).ClearContents()
                N = 0
                Ws.Wb.Dirty(Me)
            Else
                Ws.DeleteCells(Hr + i, C1, Hr + i, C2, True)
            End If
        End Sub
        Friend Sub CloneTo(ByVal ws As Worksheet)
            Dim k = 2
            While ws.Wb.FindTable(_name & k) IsNot Nothing
                k += 1
            End While
            Dim t As New ListObject(ws, _name & k, Hr, C1, C2, N) With {.Totals = Totals, .TableStyle = TableStyle}
            For Each kv In ColFormulas : t.ColFormulas(kv.Key) = kv.Value : Next
            ws.Tables.Add(t)
        End Sub
    End Class

    Public Class ListRows
        Private ReadOnly _t As ListObject
        Friend Sub New(ByVal t As ListObject)
            _t = t
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return _t.N
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal Index As Object) As ListRow
            Get
                If CInt(Index) < 1 OrElse CInt(Index) > _t.N Then Throw BadIndex()
                Return New ListRow(_t, CInt(Index))
            End Get
        End Property
        ''' <summary>
        ''' AlwaysInsert is ignored, so whether cells below are shifted depends only on whether the
        ''' area under the table is empty; in Excel, True always shifts them down.
        ''' </summary>
        Public Function Add(Optional ByVal Position As Object = Nothing, Optional ByVal AlwaysInsert As Object = Nothing) As ListRow
            Return _t.AddRow(If(None(Position), 0, CInt(Position)))
        End Function
        Public Function AddEx(Optional ByVal Position As Object = Nothing, Optional ByVal AlwaysInsert As Object = Nothing) As ListRow
            Return Add(Position, AlwaysInsert)
        End Function
    End Class

    Public Class ListRow
        Private ReadOnly _t As ListObject
        Public ReadOnly Property Index As Integer
        Friend Sub New(ByVal t As ListObject, ByVal i As Integer)
            _t = t : Index = i
        End Sub
        Public Sub Delete()
            _t.DeleteRow(Index)
        End Sub
    End Class

    Public Class ListColumns
        Private ReadOnly _t As ListObject
        Friend Sub New(ByVal t As ListObject)
            _t = t
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return _t.C2 - _t.C1 + 1
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal Index As Object) As ListColumn
            Get
                Dim i = If(TypeOf Index Is String, _t.ColIndex(CStr(Index)), CInt(Index))
                If i < 1 OrElse i > Count Then Throw BadIndex()
                Return New ListColumn(_t, i)
            End Get
        End Property
    End Class

    Public Class ListColumn
        Private ReadOnly _t As ListObject
        Public ReadOnly Property Index As Integer
        Friend Sub New(ByVal t As ListObject, ByVal i As Integer)
            _t = t : Index = i
        End Sub
        Private ReadOnly Property Col As Integer
            Get
                Return _t.C1 + Index - 1
            End Get
        End Property
        Public Property Name As String
            Get
                Return _t.Ws.XS.Cell(_t.Hr, Col).GetFormattedString()
            End Get
            Set(ByVal v As String)
                ' The header is written exactly as given, and formulas that use the old column
                ' name are not changed; Excel makes duplicate or blank headers unique and updates
                ' table references to the column.
                _t.Ws.XS.Cell(_t.Hr, Col).Value = v
                _t.Ws.Wb.Dirty()
            End Set
        End Property
        Public ReadOnly Property DataBodyRange As Range
            Get
                Return If(_t.N = 0, Nothing, New Range(_t.Ws, _t.Hr + 1, Col, _t.Hr + _t.N, Col))
            End Get
        End Property
        ' Sum writes SUBTOTAL(109, column) into the totals row, None clears it.
        Public Property TotalsCalculation As Object
            Get
                ' Only SUBTOTAL 109, 101 and 103 are recognised when reading, so any other
                ' calculation in the totals cell reads back as 0 here; Excel reports whichever
                ' calculation was set.
                If Not _t.Totals Then Return 0
                Dim f = CStr(New Range(_t.Ws, _t.LastRow, Col, _t.LastRow, Col).Formula)
                Return If(f.StartsWith("=SUBTOTAL(109", StringComparison.Ordinal), 1, If(f.StartsWith("=SUBTOTAL(101", StringComparison.Ordinal), 2, If(f.StartsWith("=SUBTOTAL(103", StringComparison.Ordinal), 3, 0)))
            End Get
            Set(ByVal v As Object)
                If Not _t.Totals Then Return
                Dim code = {0, 109, 101, 103, 102, 104, 105, 107, 110, 0}(Math.Max(0, Math.Min(9, CInt(v))))
                Dim cell = New Range(_t.Ws, _t.LastRow, Col, _t.LastRow, Col)
                If code = 0 Then cell.ClearContents() Else cell.Formula = "=SUBTOTAL(" & code & ",[" & Name & "])"
            End Set
        End Property
    End Class
End Namespace
