' Stand-in for FarPoint Spread (not available here): the sheet file behind FpSpread.Save/Open.
' Sheet file: UTF-8 text, one record per line, fields split by tabs; inside a field \t \n \r \\ stand
' for tab, line feed, carriage return and backslash. "sheet <rows> <cols> <name>" starts a sheet;
' "col <i> <width> <label> <halign> <valign>" and "row <i> <height>" size it (i = * sets the default);
' "cell <r> <c> <border> <tag> <kind> <value>" fills a cell: border is - or four 0/1 digits for left,
' top, right, bottom; kind is t (text), i (PNG image in base64) or - (no value). Missing trailing fields are empty.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Namespace FarPoint.Win.Spread
    Friend Module SheetFile
        Private Function Esc(s As String) As String
            Return If(s, "").Replace("\", "\\").Replace(vbTab, "\t").Replace(vbLf, "\n").Replace(vbCr, "\r")
        End Function

        Private Function Unesc(s As String) As String
            Return Regex.Replace(s, "\\(.)", Function(m) If(m.Value = "\t", vbTab, If(m.Value = "\n", vbLf,
                If(m.Value = "\r", vbCr, m.Groups(1).Value))))
        End Function

        Private Function Line(ParamArray parts As Object()) As String
            Return String.Join(vbTab, parts.Select(Function(p) Convert.ToString(p, CultureInfo.InvariantCulture)))
        End Function

        Sub Save(spread As FpSpread, fileName As String)
            Dim w As New List(Of String)
            For Each s In spread.Sheets.List
                w.Add(Line("sheet", s.RowCount, s.ColumnCount, Esc(s.SheetName)))
                w.Add(Line("col", "*", s.Columns.Default.Width))
                w.Add(Line("row", "*", s.Rows.Default.Height))
                For c = 0 To s.ColumnCount - 1
                    Dim col = s.Columns(c)
                    w.Add(Line("col", c, col.Width, Esc(s.HeaderText(c)), col.HorizontalAlignment, col.VerticalAlignment))
                Next
                For r = 0 To s.RowCount - 1
                    If s.Rows(r).Height <> s.Rows.Default.Height Then w.Add(Line("row", r, s.Rows(r).Height))
                Next
                For Each cell In s.Cells.All()
                    Dim b = cell.Border, v = cell.Value, tag = TryCast(cell.Tag, String)
                    If b Is Nothing AndAlso v Is Nothing AndAlso tag Is Nothing Then Continue For
                    Dim kind = If(v Is Nothing, "-", If(TypeOf v Is Image, "i", "t")), value = Esc(cell.Text)
                    If kind = "i" Then
                        Using ms As New MemoryStream
                            CType(v, Image).Save(ms, Imaging.ImageFormat.Png)
                            value = Convert.ToBase64String(ms.ToArray())
                        End Using
                    End If
                    Dim sides = If(b Is Nothing, "-", String.Join("", {b.Left, b.Top, b.Right, b.Bottom}.Select(Function(x) CInt(x))))
                    w.Add(Line("cell", cell.Row, cell.Column, sides, Esc(tag), kind, value))
                Next
            Next
            File.WriteAllLines(fileName, w, New UTF8Encoding(False))
        End Sub

        ' Reads into the spread's existing sheets in order (each is emptied first); adds sheets as needed.
        Sub Open(spread As FpSpread, fileName As String)
            spread.AutoSheet = False
            Dim s As SheetView = Nothing, n = 0
            For Each ln In File.ReadAllLines(fileName, Encoding.UTF8)
                Dim p = ln.Split(vbTab(0))
                Dim f = Function(i As Integer) If(i < p.Length, Unesc(p(i)), "")
                Dim num = Function(i As Integer) Single.Parse(f(i), CultureInfo.InvariantCulture)
                Select Case f(0)
                    Case "sheet"
                        If n < spread.Sheets.Count Then
                            s = spread.Sheets.List(n)
                        Else
                            s = New SheetView
                            spread.Sheets.Add(s)
                        End If
                        n += 1
                        s.Clear()
                        s.RowCount = CInt(f(1))
                        s.ColumnCount = CInt(f(2))
                        If f(3) <> "" Then s.SheetName = f(3)
                    Case "col"
                        Dim col = If(f(1) = "*", s.Columns.Default, s.Columns(CInt(f(1))))
                        col.Width = num(2)
                        If f(3) <> "" Then col.Label = f(3)
                        If f(4) <> "" Then col.HorizontalAlignment = [Enum].Parse(GetType(CellHorizontalAlignment), f(4))
                        If f(5) <> "" Then col.VerticalAlignment = [Enum].Parse(GetType(CellVerticalAlignment), f(5))
                    Case "row"
                        Dim row = If(f(1) = "*", s.Rows.Default, s.Rows(CInt(f(1))))
                        row.Height = num(2)
                    Case "cell"
                        Dim cell = s.Cells(CInt(f(1)), CInt(f(2))), b = f(3)
                        If b.Length = 4 Then cell.Border = New ComplexBorder With {.Left = Val(b(0)), .Top = Val(b(1)), .Right = Val(b(2)), .Bottom = Val(b(3))}
                        If f(4) <> "" Then cell.Tag = f(4)
                        If f(5) = "t" Then cell.Value = f(6)
                        If f(5) = "i" Then cell.Value = Image.FromStream(New MemoryStream(Convert.FromBase64String(f(6))))
                End Select
            Next
        End Sub
    End Module
End Namespace
