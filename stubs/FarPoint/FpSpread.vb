' Stand-in for FarPoint Spread (not available here): the grid control that shows and edits a sheet.
Imports System.ComponentModel

Namespace FarPoint.Win.Spread
    Public Class SheetViewCollection
        Private ReadOnly owner As FpSpread
        Friend ReadOnly List As New List(Of SheetView)

        Friend Sub New(owner As FpSpread)
            Me.owner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As SheetView
            Get
                owner.AutoSheet = False
                Return List(index)
            End Get
        End Property

        ' The first sheet added replaces the spread's own empty sheet unless that was already used.
        Public Sub Add(sheet As SheetView)
            If owner.AutoSheet Then List.Clear()
            owner.AutoSheet = False
            sheet.Owner = owner
            List.Add(sheet)
            owner.Changed()
        End Sub

        Public Sub AddRange(sheets As SheetView())
            For Each s In sheets
                Add(s)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' This draws column headers but no row headers, and it has no keyboard handling outside the
    ''' cell editor. The library's FpSpread shows numbered row headers by default and moves the
    ''' active cell with the arrow keys.
    ''' </summary>
    Public Class FpSpread
        Inherits Control
        Implements ISupportInitialize
        Friend AutoSheet As Boolean
        Private ReadOnly vsb As New VScrollBar With {.Dock = DockStyle.Right}
        Private ReadOnly hsb As New HScrollBar With {.Dock = DockStyle.Bottom, .Visible = False}
        Private ReadOnly editor As New TextBox With {.Multiline = True, .AcceptsReturn = True, .Visible = False}
        Private editCell As Cell
        Private mActive As SheetView
        Private mBorder As BorderStyle
        Private mTop, mLeft, downRow, downCol As Integer
        Private pressed, dragged As Boolean

        Public Event CellClick(sender As Object, e As CellClickEventArgs)
        Public Event TopChange(sender As Object, e As TopChangeEventArgs)

        Public ReadOnly Property Sheets As SheetViewCollection
        Public ReadOnly Property HorizontalScrollBar As New ScrollBarSettings
        Public ReadOnly Property VerticalScrollBar As New ScrollBarSettings
        ''' <summary>
        ''' EditModePermanent, AllowCellOverflow, LegacyBehaviors, ButtonDrawMode, Skin and
        ''' FocusRenderer are only stored here. In the library they change behaviour; for example,
        ''' AllowCellOverflow lets long text run into empty neighbouring cells.
        ''' </summary>
        Public Property EditModeReplace As Boolean
        Public Property EditModePermanent As Boolean
        Public Property AllowCellOverflow As Boolean
        Public Property LegacyBehaviors As LegacyBehaviors
        Public Property ButtonDrawMode As ButtonDrawModes
        Public Property Skin As DefaultSpreadSkins
        Public Property FocusRenderer As Object

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
            Sheets = New SheetViewCollection(Me)
            Sheets.Add(New SheetView)
            AutoSheet = True
            Controls.AddRange({editor, hsb, vsb})
            AddHandler vsb.Scroll, Sub(s, e) SetTop(e.NewValue, True)
            AddHandler hsb.ValueChanged, Sub()
                                             CloseEditor(True)
                                             mLeft = hsb.Value
                                             Invalidate()
                                         End Sub
            AddHandler editor.KeyDown, AddressOf EditorKeyDown
            AddHandler editor.Leave, Sub() CloseEditor(True)
        End Sub

        Public Property ActiveSheet As SheetView
            Get
                AutoSheet = False
                Return Sheet
            End Get
            Set(v As SheetView)
                mActive = v
                mTop = 0
                Changed()
            End Set
        End Property

        Private ReadOnly Property Sheet As SheetView
            Get
                Return If(Sheets.List.Contains(mActive), mActive, Sheets.List(0))
            End Get
        End Property

        Public Property BorderStyle As BorderStyle
            Get
                Return mBorder
            End Get
            Set(v As BorderStyle)
                mBorder = v
                Padding = New Padding(If(v = BorderStyle.None, 0, 1))
                Changed()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Changed()
        End Sub

        Public Sub Save(fileName As String)
            SheetFile.Save(Me, fileName)
        End Sub

        Public Sub Open(fileName As String)
            CloseEditor(False)
            SheetFile.Open(Me, fileName)
            mTop = 0
            Changed()
        End Sub

        ' Geometry of the data area (client pixels): left/top edge, header height, size.
        Private Function Edge() As Integer
            Return Padding.Left
        End Function

        Private Function HeaderHeight() As Integer
            Return CInt(Sheet.ColumnHeader.Rows(0).Height * Sheet.ZoomFactor)
        End Function

        Private Function DataWidth() As Integer
            Return ClientSize.Width - 2 * Edge - vsb.Width
        End Function

        Private Function DataHeight() As Integer
            Return ClientSize.Height - 2 * Edge - HeaderHeight - If(hsb.Visible, hsb.Height, 0)
        End Function

        ' Number of whole rows that fit from row top on.
        Private Function RowsFitting(top As Integer) As Integer
            Dim s = Sheet, h As Single = 0, n = 0
            While top + n < s.RowCount
                h += s.Rows(top + n).Height * s.ZoomFactor
                If h > DataHeight Then Exit While
                n += 1
            End While
            Return n
        End Function

        ' The smallest top row that still shows the last row whole.
        Private Function MaxTop() As Integer
            Dim s = Sheet, t = s.RowCount, h As Single = 0
            While t > 0
                h += s.Rows(t - 1).Height * s.ZoomFactor
                If h > DataHeight Then Exit While
                t -= 1
            End While
            Return If(t = s.RowCount, Math.Max(0, t - 1), t)
        End Function

        ' The zero-based index of the last row shown whole in the viewport.
        Public Function GetViewportBottomRow(viewportIndex As Integer) As Integer
            ' viewportIndex is ignored because this control has a single viewport, whereas the
            ' library's spread can be split into several viewports, each with its own bottom row.
            Return Math.Min(mTop + RowsFitting(mTop), Sheet.RowCount) - 1
        End Function

        ' Called whenever the model changes: fits the scroll bars and repaints.
        Friend Sub Changed()
            If Sheets Is Nothing OrElse Sheets.Count = 0 Then Return
            Dim s = Sheet, tw = CInt(s.Span(False, 0, s.ColumnCount, s.ZoomFactor))
            hsb.Visible = tw > DataWidth
            hsb.Maximum = Math.Max(0, tw)
            hsb.LargeChange = Math.Max(1, DataWidth)
            mLeft = Math.Max(0, Math.Min(mLeft, tw - DataWidth))
            If hsb.Value <> mLeft Then hsb.Value = mLeft
            Dim m = MaxTop()
            mTop = Math.Min(mTop, m)
            vsb.Value = 0
            vsb.Maximum = m + Math.Max(1, RowsFitting(mTop)) - 1
            vsb.LargeChange = Math.Max(1, RowsFitting(mTop))
            vsb.Value = mTop
            vsb.Enabled = m > 0
            If editCell IsNot Nothing Then editor.Bounds = CellBounds(editCell.Row, editCell.Column)
            Invalidate()
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            Changed()
        End Sub

        Private Sub SetTop(top As Integer, raise As Boolean)
            top = Math.Max(0, Math.Min(top, MaxTop()))
            If top = mTop Then Return
            CloseEditor(True)
            Dim old = mTop
            mTop = top
            vsb.Value = Math.Min(top, vsb.Maximum)
            Invalidate()
            If raise Then RaiseEvent TopChange(Me, New TopChangeEventArgs(old, top))
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            SetTop(mTop - Math.Sign(e.Delta) * 3, True)
        End Sub

        ' Client rectangle of a block of cells.
        Private Function CellBounds(r As Integer, c As Integer, Optional rows As Integer = 1, Optional cols As Integer = 1) As Rectangle
            Dim s = Sheet, z = s.ZoomFactor
            Dim x = s.Span(False, 0, c, z) + Edge - mLeft, y = s.Span(True, mTop, r, z) + Edge + HeaderHeight
            Return Rectangle.FromLTRB(CInt(x), CInt(y), CInt(x + s.Span(False, c, c + cols, z)), CInt(y + s.Span(True, r, r + rows, z)))
        End Function

        ' 0 = nothing, 1 = column header, 2 = cell.
        Private Function HitTest(p As Point, ByRef row As Integer, ByRef col As Integer) As Integer
            Dim s = Sheet, z = s.ZoomFactor, x As Single = p.X - Edge + mLeft, y As Single = p.Y - Edge - HeaderHeight
            col = 0
            While col < s.ColumnCount AndAlso x >= s.ColWidth(col) * z
                x -= s.ColWidth(col) * z
                col += 1
            End While
            If col >= s.ColumnCount OrElse p.X >= Edge + DataWidth Then Return 0
            row = 0
            If y < 0 Then Return 1
            row = mTop
            While row < s.RowCount AndAlso y >= s.Rows(row).Height * z
                y -= s.Rows(row).Height * z
                row += 1
            End While
            Return If(row < s.RowCount, 2, 0)
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            CloseEditor(True)
            Focus()
            Dim r, c As Integer, kind = HitTest(e.Location, r, c)
            If kind = 0 Then Return
            Dim args As New CellClickEventArgs(r, c, kind = 1, e.Button)
            RaiseEvent CellClick(Me, args)
            If IsDisposed OrElse args.Cancel OrElse kind = 1 Then Return
            Dim s = Sheet
            If ModifierKeys = Keys.Shift AndAlso s.ActiveCell IsNot Nothing Then
                SelectTo(r, c)
                Return
            End If
            s.SetActiveCell(r, c)
            downRow = r
            downCol = c
            pressed = e.Button = MouseButtons.Left
            dragged = False
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim r, c As Integer
            If Not pressed OrElse HitTest(e.Location, r, c) <> 2 Then Return
            If dragged OrElse r <> downRow OrElse c <> downCol Then
                dragged = True
                SelectTo(r, c)
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            ' Releasing the left button on the cell it went down on, without dragging, opens the
            ' editor at once. In the library, a single click only makes the cell active, and
            ' editing starts on a double click or on typing.
            If pressed AndAlso Not dragged Then OpenEditor(downRow, downCol)
            pressed = False
        End Sub

        ' Selects the rectangle from the active cell to (r, c).
        Private Sub SelectTo(r As Integer, c As Integer)
            Dim s = Sheet, r0 = s.ActiveRowIndex, c0 = s.ActiveColumnIndex
            s.Selections.Clear()
            s.Selections.Add(New CellRange(Math.Min(r, r0), Math.Min(c, c0), Math.Abs(r - r0) + 1, Math.Abs(c - c0) + 1))
            Invalidate()
        End Sub

        Private Sub OpenEditor(r As Integer, c As Integer)
            Dim s = Sheet
            If s.Columns(c).Locked OrElse s.OperationMode = OperationMode.RowMode OrElse
                s.OperationMode = OperationMode.ReadOnly OrElse TypeOf s.Cells(r, c).Value Is Image Then Return
            editCell = s.Cells(r, c)
            editor.Font = s.ZoomFont(s.ZoomFactor)
            editor.Bounds = CellBounds(r, c)
            editor.Text = editCell.Text
            editor.Visible = True
            editor.Focus()
            If EditModeReplace Then editor.SelectAll() Else editor.Select(editor.TextLength, 0)
        End Sub

        Private Sub EditorKeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.Escape OrElse (e.KeyCode = Keys.Enter AndAlso Not e.Shift AndAlso Not e.Alt) Then
                e.SuppressKeyPress = True
                CloseEditor(e.KeyCode = Keys.Enter)
                Focus()
            End If
        End Sub

        ' Writes the editor text back into its cell (when save) and hides the editor.
        Private Sub CloseEditor(save As Boolean)
            Dim cell = editCell
            If cell Is Nothing Then Return
            editCell = Nothing
            If save AndAlso editor.Text <> cell.Text Then cell.Value = editor.Text
            editor.Visible = False
        End Sub

        Private Shared Function Letter(c As Integer) As String
            Dim t = ""
            c += 1
            While c > 0
                c -= 1
                t = ChrW(65 + c Mod 26) & t
                c \= 26
            End While
            Return t
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics, s = Sheet, z = s.ZoomFactor, b = Edge, hh = HeaderHeight
            Using f = s.ZoomFont(z), sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                g.SetClip(New Rectangle(b, b, DataWidth, hh + DataHeight))
                Dim x As Single = b - mLeft
                For c = 0 To s.ColumnCount - 1
                    Dim w = s.ColWidth(c) * z
                    If w > 0 Then
                        Dim rc = Rectangle.FromLTRB(CInt(x), b, CInt(x + w), b + hh)
                        g.FillRectangle(Brushes.WhiteSmoke, rc)
                        g.DrawRectangle(Pens.Silver, rc.X, rc.Y, rc.Width - 1, rc.Height - 1)
                        g.DrawString(If(s.HeaderText(c), Letter(c)), f, Brushes.Black, rc, sf)
                    End If
                    x += w
                Next
                g.SetClip(New Rectangle(b, b + hh, DataWidth, DataHeight))
                g.TranslateTransform(b - mLeft, b + hh)
                s.Draw(g, mTop, mTop + RowsFitting(mTop), z, True, f)
                g.ResetTransform()
                Using fill As New SolidBrush(Color.FromArgb(60, 30, 120, 230)), pen As New Pen(Color.FromArgb(30, 90, 200), 2)
                    If s.ActiveCell IsNot Nothing Then
                        Dim rc = CellBounds(s.ActiveRowIndex, s.ActiveColumnIndex)
                        If s.OperationMode = OperationMode.RowMode Then
                            g.FillRectangle(fill, CellBounds(s.ActiveRowIndex, 0, 1, s.ColumnCount))
                        Else
                            g.DrawRectangle(pen, rc.X + 1, rc.Y + 1, rc.Width - 2, rc.Height - 2)
                        End If
                    End If
                    For Each sel In s.Selections
                        g.FillRectangle(fill, CellBounds(sel.Row, sel.Column, sel.RowCount, sel.ColumnCount))
                    Next
                End Using
            End Using
            g.ResetClip()
            If b > 0 Then g.DrawRectangle(Pens.Gray, 0, 0, Width - 1, Height - 1)
        End Sub
    End Class
End Namespace
