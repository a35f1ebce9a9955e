' Stand-in for Microsoft Excel's object model (Microsoft.Office.Interop.Excel): reading addresses
' ("A1:B2", "5:7", "L:P", sheet!, names, table references) and rewriting table (structured)
' references and R1C1 references into the A1 form ClosedXML evaluates.
Imports System.Text
Imports System.Text.RegularExpressions
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel
    Friend Module Refs
        Private ReadOnly CellRx As New Regex("^\$?([A-Za-z]{1,3})\$?(\d+)$")
        Private ReadOnly R1C1Rx As New Regex("(?<![A-Za-zА-Яа-яЁё0-9_.$\]])R(\[-?\d+\]|\d+)?C(\[-?\d+\]|\d+)?(?![A-Za-zА-Яа-яЁё0-9_(\[])")
        Private ReadOnly Aggregates As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "SUM", "SUMIF", "SUMIFS", "SUMPRODUCT", "COUNT", "COUNTA", "COUNTIF", "COUNTIFS", "COUNTBLANK", "AVERAGE", "AVERAGEIF", "AVERAGEIFS",
            "MAX", "MIN", "VLOOKUP", "HLOOKUP", "LOOKUP", "INDEX", "MATCH", "SUBTOTAL", "AGGREGATE", "LARGE", "SMALL", "MEDIAN", "PRODUCT", "RANK", "STDEV", "XLOOKUP"}

        Friend Function QuoteSheet(ByVal n As String) As String
            Return If(Regex.IsMatch(n, "^[A-Za-z_][A-Za-z0-9_.]*$"), n, "'" & n.Replace("'", "''") & "'")
        End Function

        ' An address, name or table reference on ws (or on the sheet it names) as a Range.
        Friend Function Parse(ByVal ws As Worksheet, ByVal s As String) As Range
            s = s.Trim().TrimStart("="c)
            Dim bang = s.LastIndexOf("!"c)
            If bang > 0 AndAlso Not s.Contains("[") Then
                Dim sn = s.Substring(0, bang).Trim("'"c).Replace("''", "'")
                Dim other = ws.Wb.Items.OfType(Of Worksheet)().FirstOrDefault(Function(x) String.Equals(x.Name, sn, StringComparison.OrdinalIgnoreCase))
                If other Is Nothing Then Throw Fail()
                Return Parse(other, s.Substring(bang + 1))
            End If
            If R1C1Rx.IsMatch(s) AndAlso Not CellRx.IsMatch(s.Split(":"c)(0)) Then s = R1C1ToA1(s, 1, 1)
            Dim parts = s.Split(":"c)
            If parts.Length <= 2 AndAlso parts.All(Function(p) CellRx.IsMatch(p)) Then
                Dim a = CellRx.Match(parts(0)), b = CellRx.Match(parts(parts.Length - 1))
                Return ws.Range(New Range(ws, CInt(a.Groups(2).Value), ColNum(a.Groups(1).Value), CInt(a.Groups(2).Value), ColNum(a.Groups(1).Value)),
                                New Range(ws, CInt(b.Groups(2).Value), ColNum(b.Groups(1).Value), CInt(b.Groups(2).Value), ColNum(b.Groups(1).Value)))
            End If
            If parts.Length = 2 AndAlso parts.All(Function(p) Regex.IsMatch(p, "^\$?\d+$")) Then
                Dim x = CInt(parts(0).TrimStart("$"c)), y = CInt(parts(1).TrimStart("$"c))
                Return New Range(ws, Math.Min(x, y), 1, Math.Max(x, y), MaxCol, 1)
            End If
            If parts.Length = 2 AndAlso parts.All(Function(p) Regex.IsMatch(p, "^\$?[A-Za-z]{1,3}$")) Then
                Dim x = ColNum(parts(0).TrimStart("$"c)), y = ColNum(parts(1).TrimStart("$"c))
                Return New Range(ws, 1, Math.Min(x, y), MaxRow, Math.Max(x, y), 2)
            End If
            ' A table reference: Tabl[Col], Tabl[[A]:[B]], a table's name (its data body).
            Dim br = s.IndexOf("["c)
            Dim t = ws.Wb.FindTable(If(br > 0, s.Substring(0, br), s))
            If t IsNot Nothing Then
                Dim rr = 0, cc1 = 0, rr2 = 0, cc2 = 0
                TableArea(t, If(br > 0, s.Substring(br + 1, s.Length - br - 2), ""), -1, False, rr, cc1, rr2, cc2)
                Return New Range(t.Ws, rr, cc1, rr2, cc2)
            End If
            Dim dn As IXLDefinedName = Nothing
            ' Only the workbook's own list of names is searched here, whereas Excel's Range also
            ' resolves names defined on the sheet itself.
            If ws.Wb.XL.DefinedNames.TryGetValue(s, dn) Then
                ' A name that covers several areas gives only its first area here; Excel's Range
                ' returns all of them as one multi-area range.
                Dim g = dn.Ranges.First()
                Dim tws = ws.Wb.Items.OfType(Of Worksheet)().First(Function(x) x.XS Is g.Worksheet)
                Return New Range(tws, g.FirstRow.RowNumber(), g.FirstColumn.ColumnNumber(), g.LastRow.RowNumber(), g.LastColumn.ColumnNumber())
            End If
            Throw Fail("Метод Range из класса Worksheet завершен неверно")
        End Function

        Private ReadOnly AggRx As New Regex("(?i)\b(SUM|COUNT|AVERAGE|MAX|MIN|V?H?LOOKUP|XLOOKUP|INDEX|MATCH|SUBTOTAL|AGGREGATE|PRODUCT|LARGE|SMALL|MEDIAN|RANK|STDEV)\w*\s*\(|\[#|\[\[#")
        ' Whether a formula at (r, c) of ws may refer to table t as a range.
        Friend Function Touches(ByVal t As ListObject, ByVal ws As Worksheet, ByVal r As Integer, ByVal c As Integer, ByVal f As String) As Boolean
            Return f.IndexOf(t.Name, StringComparison.OrdinalIgnoreCase) >= 0 OrElse (t.Ws Is ws AndAlso t.Contains(r, c) AndAlso AggRx.IsMatch(f))
        End Function
        Friend Function IsR1C1(ByVal f As String) As Boolean
            Return R1C1Rx.IsMatch(StripStrings(f))
        End Function
        Private Function StripStrings(ByVal f As String) As String
            Return Regex.Replace(f, """[^""]*""|'[^']*'", """""")
        End Function
        ' R1C1 references (outside strings) as A1, relative ones taken from (row, col).
        Friend Function R1C1ToA1(ByVal f As String, ByVal row As Integer, ByVal col As Integer) As String
            Dim sb As New StringBuilder(), last = 0
            For Each m As Match In R1C1Rx.Matches(f)
                If InString(f, m.Index) Then Continue For
                sb.Append(f, last, m.Index - last)
                Dim part = Function(g As Group, basis As Integer, isRow As Boolean) As String
                               Dim v = g.Value
                               Dim n = If(v = "", basis, If(v.StartsWith("[", StringComparison.Ordinal), basis + CInt(v.Trim("["c, "]"c)), CInt(v)))
                               Dim abs = v <> "" AndAlso Not v.StartsWith("[", StringComparison.Ordinal)
                               Return If(abs, "$", "") & If(isRow, n.ToString(), ColName(n))
                           End Function
                sb.Append(part(m.Groups(2), col, False)).Append(part(m.Groups(1), row, True))
                last = m.Index + m.Length
            Next
            sb.Append(f, last, f.Length - last)
            Return sb.ToString()
        End Function
        Private Function InString(ByVal f As String, ByVal pos As Integer) As Boolean
            Return f.Substring(0, pos).Count(Function(ch) ch = """"c) Mod 2 = 1
        End Function

        ' The rows and columns a table reference covers. inner is what stands between the outer
        ' brackets ("Col", "@Col", "#Totals", "[#This Row],[Col]", "[A]:[B]"); row is the formula's
        ' row (-1 for none); scalar asks for the same-row cell where Excel intersects implicitly.
        Friend Sub TableArea(ByVal t As ListObject, ByVal inner As String, ByVal row As Integer, ByVal scalar As Boolean, ByRef r1 As Integer, ByRef c1 As Integer, ByRef r2 As Integer, ByRef c2 As Integer)
            Dim items As New List(Of String), seps As New List(Of Char)
            inner = inner.Trim()
            If inner.StartsWith("@", StringComparison.Ordinal) Then
                items.Add("#This Row") : seps.Add(","c)
                inner = inner.Substring(1).Trim()
            End If
            If inner.StartsWith("[", StringComparison.Ordinal) Then
                Dim i = 0
                While i < inner.Length
                    If inner(i) = "["c Then
                        Dim j = i + 1, sb As New StringBuilder()
                        While j < inner.Length AndAlso inner(j) <> "]"c
                            If inner(j) = "'"c AndAlso j + 1 < inner.Length Then j += 1
                            sb.Append(inner(j)) : j += 1
                        End While
                        items.Add(sb.ToString()) : i = j + 1
                    ElseIf inner(i) = ","c OrElse inner(i) = ":"c Then
                        seps.Add(inner(i)) : i += 1
                    Else
                        i += 1
                    End If
                End While
            ElseIf inner <> "" Then
                items.Add(Regex.Replace(inner, "'(.)", "$1"))
            End If
            Dim dataEnd = t.Hr + Math.Max(t.N, 1)
            r1 = t.Hr + 1 : r2 = dataEnd
            Dim cols As New List(Of Integer), thisRow = False, spec = False
            For Each it In items
                Select Case it.Trim().ToLowerInvariant()
                    Case "#all" : r1 = t.Hr : r2 = t.LastRow : spec = True
                    Case "#data" : r1 = t.Hr + 1 : r2 = dataEnd : spec = True
                    Case "#headers" : r1 = t.Hr : r2 = t.Hr : spec = True
                    Case "#totals" : r1 = t.LastRow : r2 = t.LastRow : spec = True
                    Case "#this row" : thisRow = True : spec = True
                    Case Else
                        Dim ci = t.ColIndex(it)
                        If ci = 0 Then Throw Fail("Неверная ссылка на столбец таблицы: " & it)
                        cols.Add(t.C1 + ci - 1)
                End Select
            Next
            If Not spec AndAlso scalar AndAlso row > t.Hr AndAlso row <= dataEnd Then thisRow = True
            If thisRow AndAlso row > 0 Then r1 = row : r2 = row
            If cols.Count = 0 Then c1 = t.C1 : c2 = t.C2 Else c1 = cols.Min() : c2 = cols.Max()
        End Sub

        ' Table references in a formula written at (row, col) of ws become A1 (or R1C1) references.
        Friend Function Structured(ByVal ws As Worksheet, ByVal row As Integer, ByVal col As Integer, ByVal f As String, ByVal r1c1 As Boolean) As String
            If Not f.Contains("[") AndAlso Not ws.Wb.Tables().Any() Then Return f
            Dim sb As New StringBuilder(), i = 0
            Dim fnStack As New Stack(Of String)
            While i < f.Length
                Dim ch = f(i)
                If ch = """"c Then
                    Dim j = f.IndexOf(""""c, i + 1)
                    j = If(j < 0, f.Length - 1, j)
                    sb.Append(f, i, j - i + 1) : i = j + 1 : Continue While
                End If
                If ch = "'"c Then
                    Dim j = f.IndexOf("'!", i + 1, StringComparison.Ordinal)
                    j = If(j < 0, f.Length - 1, j + 1)
                    sb.Append(f, i, j - i + 1) : i = j + 1 : Continue While
                End If
                If ch = "("c Then
                    Dim m = Regex.Match(sb.ToString(), "([A-Za-zА-Яа-яЁё_.][A-Za-zА-Яа-яЁё0-9_.]*)\s*$")
                    fnStack.Push(If(m.Success, m.Groups(1).Value, ""))
                ElseIf ch = ")"c AndAlso fnStack.Count > 0 Then
                    fnStack.Pop()
                End If
                Dim isId = Char.IsLetter(ch) OrElse ch = "_"c OrElse ch = "\"c
                Dim prevId = i > 0 AndAlso (Char.IsLetterOrDigit(f(i - 1)) OrElse f(i - 1) = "_"c OrElse f(i - 1) = "."c OrElse f(i - 1) = "$"c OrElse f(i - 1) = "!"c)
                If (isId AndAlso Not prevId) OrElse ch = "["c Then
                    Dim j = i
                    While j < f.Length AndAlso (Char.IsLetterOrDigit(f(j)) OrElse f(j) = "_"c OrElse f(j) = "."c OrElse f(j) = "\"c)
                        j += 1
                    End While
                    Dim name = f.Substring(i, j - i)
                    Dim t = If(name = "", ws.Tables.FirstOrDefault(Function(x) x.Contains(row, col)), ws.Wb.FindTable(name))
                    Dim hasBr = j < f.Length AndAlso f(j) = "["c
                    Dim k = j
                    If hasBr Then
                        Dim depth = 0
                        Do
                            If f(k) = "'"c Then k += 1 Else If f(k) = "["c Then depth += 1 Else If f(k) = "]"c Then depth -= 1
                            k += 1
                        Loop While k < f.Length AndAlso depth > 0
                    End If
                    Dim nextCh = If(k < f.Length, f(k), " "c)
                    If t Is Nothing OrElse (Not hasBr AndAlso (nextCh = "("c OrElse nextCh = "!"c)) Then
                        sb.Append(f, i, k - i) : i = k : Continue While
                    End If
                    Dim r1 = 0, c1 = 0, r2 = 0, c2 = 0
                    Dim fnName = If(fnStack.Count > 0, fnStack.Peek(), "")
                    TableArea(t, If(hasBr, f.Substring(j + 1, k - j - 2), ""), row, hasBr AndAlso Not Aggregates.Contains(fnName), r1, c1, r2, c2)
                    Dim pre = If(t.Ws Is ws, "", QuoteSheet(t.Ws.Name) & "!")
                    Dim one = Function(r As Integer, c As Integer, relRow As Boolean) If(r1c1, "R" & r & "C" & c, "$" & ColName(c) & If(relRow, "", "$") & r)
                    Dim same = r1 = row AndAlso r2 = row AndAlso hasBr
                    sb.Append(pre).Append(one(r1, c1, same))
                    If r1 <> r2 OrElse c1 <> c2 Then sb.Append(":").Append(one(r2, c2, same))
                    i = k : Continue While
                End If
                sb.Append(ch) : i += 1
            End While
            Return sb.ToString()
        End Function

        ' ---- values and formats ----
        Friend Function ErrCode(ByVal e As XLError) As Integer
            Select Case e
                Case XLError.NullValue : Return -2146826288
                Case XLError.DivisionByZero : Return -2146826281
                Case XLError.IncompatibleValue : Return -2146826273
                Case XLError.CellReference : Return -2146826265
                Case XLError.NameNotRecognized : Return -2146826259
                Case XLError.NumberInvalid : Return -2146826252
            End Select
            Return -2146826246
        End Function
        Friend Function BuiltInFormat(ByVal id As Integer) As String
            Select Case id
                Case 1 : Return "0"
                Case 2 : Return "0.00"
                Case 3 : Return "#,##0"
                Case 4 : Return "#,##0.00"
                Case 9 : Return "0%"
                Case 10 : Return "0.00%"
                Case 14 : Return "m/d/yyyy"
                Case 22 : Return "m/d/yyyy h:mm"
                Case 49 : Return "@"
            End Select
            Return "General"
        End Function
        Friend Function IsDateFormat(ByVal nf As IXLNumberFormat) As Boolean
            Dim id = nf.NumberFormatId
            If nf.Format = "" Then Return (id >= 14 AndAlso id <= 22) OrElse (id >= 45 AndAlso id <= 47)
            Dim f = Regex.Replace(nf.Format, """[^""]*""|\[[^\]]*\]|\\.", "")
            Return Regex.IsMatch(f, "[dmyhsдмгчс]", RegexOptions.IgnoreCase) AndAlso Not f.Contains("#") AndAlso Not f.Contains("0")
        End Function
        Friend Function ToHAlign(ByVal v As Integer) As XLAlignmentHorizontalValues
            ' Any other code, including Excel's distributed alignment, falls back to General here,
            ' whereas Excel applies the alignment it is given.
            Select Case v
                Case -4108 : Return XLAlignmentHorizontalValues.Center
                Case -4131 : Return XLAlignmentHorizontalValues.Left
                Case -4152 : Return XLAlignmentHorizontalValues.Right
                Case -4130 : Return XLAlignmentHorizontalValues.Justify
                Case 5 : Return XLAlignmentHorizontalValues.Fill
                Case 7 : Return XLAlignmentHorizontalValues.CenterContinuous
            End Select
            Return XLAlignmentHorizontalValues.General
        End Function
        Friend Function ToVAlign(ByVal v As Integer) As XLAlignmentVerticalValues
            ' Any other code, including Excel's distributed alignment, falls back to Bottom here,
            ' whereas Excel applies the alignment it is given.
            Select Case v
                Case -4108 : Return XLAlignmentVerticalValues.Center
                Case -4160 : Return XLAlignmentVerticalValues.Top
                Case -4130 : Return XLAlignmentVerticalValues.Justify
            End Select
            Return XLAlignmentVerticalValues.Bottom
        End Function
        Friend Function ToCode(ByVal a As XLAlignmentHorizontalValues) As Integer
            ' Fill and CenterContinuous, which ToHAlign accepts as 5 and 7, read back here as 1,
            ' the general code, and so does distributed alignment; Excel reports the alignment
            ' that was set.
            Select Case a
                Case XLAlignmentHorizontalValues.Center : Return -4108
                Case XLAlignmentHorizontalValues.Left : Return -4131
                Case XLAlignmentHorizontalValues.Right : Return -4152
                Case XLAlignmentHorizontalValues.Justify : Return -4130
            End Select
            Return 1
        End Function
        Friend Function ToCode(ByVal a As XLAlignmentVerticalValues) As Integer
            ' Distributed vertical alignment reads back here as -4107, the bottom code, whereas
            ' Excel reports the alignment that was set.
            Select Case a
                Case XLAlignmentVerticalValues.Center : Return -4108
                Case XLAlignmentVerticalValues.Top : Return -4160
                Case XLAlignmentVerticalValues.Justify : Return -4130
            End Select
            Return -4107
        End Function
    End Module
End Namespace
