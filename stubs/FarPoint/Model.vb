' Stand-in for FarPoint Spread (not available here): the sheet model (cells, rows, columns, styles).
Imports System.ComponentModel

Namespace FarPoint.Win
    Public Enum ComplexBorderSideStyle
        None
        [Single]
    End Enum

    Public Enum VisualStyles
        Auto
        [On]
        Off
    End Enum

    Public Class ComplexBorder
        Public Property Left As ComplexBorderSideStyle
        Public Property Top As ComplexBorderSideStyle
        Public Property Right As ComplexBorderSideStyle
        Public Property Bottom As ComplexBorderSideStyle
    End Class
End Namespace

Namespace FarPoint.Win.Spread.Model
    Public Enum ReferenceStyle
        A1
        R1C1
    End Enum
End Namespace

Namespace FarPoint.Win.Spread.CellType
    ''' <summary>
    ''' TextCellType has no members in this stub, and a column's CellType is never read when cells
    ''' are drawn here, so assigning it changes nothing; in Spread it is the text cell type that
    ''' governs how a cell's text is shown and edited.
    ''' </summary>
    Public Class TextCellType
    End Class
End Namespace

Namespace FarPoint.Win.Spread
    Public Enum OperationMode
        Normal
        [ReadOnly]
        RowMode
        SingleSelect
    End Enum

    Public Enum CellHorizontalAlignment
        General
        Left
        Center
        Right
    End Enum

    Public Enum CellVerticalAlignment
        General
        Top
        Center
        Bottom
    End Enum

    Public Enum DefaultSkins
        [Default]
    End Enum

    Public Enum DefaultSpreadSkins
        Office2016White
    End Enum

    Public Enum ButtonDrawModes
        Always
        CurrentCell
    End Enum

    <Flags>
    Public Enum LegacyBehaviors
        None = 0
        dateFormatInResxCanBeForcedCultureIT = 1
        resolveFloatFontScaleFactor = 2
        increaseHeightToAccountForFocusRect = 4
        increaseWidthToAccountForFocusRect = 8
        keepDefaultFontDuringAdjustMethod = 16
    End Enum

    ' Designer-only types: they just keep what is set.
    Public Class FlatScrollBarRenderer
        Public Property BackColor As Color
    End Class

    Public Class FlatFocusIndicatorRenderer
    End Class

    Public Class FpScrollBarButtonCollection
        Public ReadOnly Property Text As String
        Public Sub New(text As String)
            Me.Text = text
        End Sub
    End Class

    Public Class ScrollBarSettings
        Public Property Buttons As FpScrollBarButtonCollection
        Public Property Name As String
        Public Property Renderer As Object
        Public Property TabIndex As Integer
    End Class

    Public Class StyleInfo
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property Locked As Boolean
        Public Property Parent As String
        Public Property VisualStyles As VisualStyles
        Public Property NoteIndicatorColor As Color
    End Class

    Public Class CellRange
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property RowCount As Integer
        Public ReadOnly Property ColumnCount As Integer
        Public Sub New(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            Me.Row = row
            Me.Column = column
            Me.RowCount = rowCount
            Me.ColumnCount = columnCount
        End Sub
    End Class

    Public Class Cell
        Private ReadOnly sheet As SheetView
        Private mValue As Object
        Private mBorder As ComplexBorder
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public Property Tag As Object

        Friend Sub New(sheet As SheetView, row As Integer, column As Integer)
            Me.sheet = sheet
            Me.Row = row
            Me.Column = column
        End Sub

        ' A String or an Image (other values show as their text).
        Public Property Value As Object
            Get
                Return mValue
            End Get
            Set(v As Object)
                mValue = v
                sheet.Touch(False)
            End Set
        End Property

        Public Property Text As String
            Get
                Return If(mValue Is Nothing OrElse TypeOf mValue Is Image, "", mValue.ToString())
            End Get
            Set(v As String)
                Value = v
            End Set
        End Property

        Public Property Border As ComplexBorder
            Get
                Return mBorder
            End Get
            Set(v As ComplexBorder)
                mBorder = v
                sheet.Touch(False)
            End Set
        End Property
    End Class

    Public Class CellCollection
        Private ReadOnly sheet As SheetView
        Private ReadOnly map As New Dictionary(Of Point, Cell)

        Friend Sub New(sheet As SheetView)
            Me.sheet = sheet
        End Sub

        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Cell
            Get
                Dim c = Find(row, column)
                If c Is Nothing Then
                    c = New Cell(sheet, row, column)
                    map(New Point(column, row)) = c
                End If
                Return c
            End Get
        End Property

        Public Function [Get](row As Integer, column As Integer) As Cell
            Return Item(row, column)
        End Function

        ' The cell if it was ever used, without creating it.
        Friend Function Find(row As Integer, column As Integer) As Cell
            Dim c As Cell = Nothing
            map.TryGetValue(New Point(column, row), c)
            Return c
        End Function

        Friend Function All() As IEnumerable(Of Cell)
            Return map.Values.OrderBy(Function(c) c.Row).ThenBy(Function(c) c.Column)
        End Function

        ' Drops the cells outside rows x columns.
        Friend Sub Trim(rows As Integer, columns As Integer)
            For Each k In map.Keys.Where(Function(p) p.Y >= rows OrElse p.X >= columns).ToList()
                map.Remove(k)
            Next
        End Sub
    End Class

    Public Class Column
        Private ReadOnly owner As ColumnCollection
        Private mWidth As Single = -1
        Public ReadOnly Property Index As Integer
        Public Property Label As String
        Public Property Tag As Object
        Public Property Locked As Boolean
        Public Property Visible As Boolean = True
        Public Property Resizable As Boolean = True
        Public Property CellType As Object
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property VisualStyles As VisualStyles

        Friend Sub New(owner As ColumnCollection, index As Integer)
            Me.owner = owner
            Me.Index = index
        End Sub

        ' Columns whose width was never set use Columns.Default.Width.
        Public Property Width As Single
            Get
                Return If(mWidth < 0, owner.Default.Width, mWidth)
            End Get
            Set(v As Single)
                mWidth = v
                owner?.Sheet.Touch()
            End Set
        End Property
    End Class

    Public Class ColumnCollection
        Friend ReadOnly Sheet As SheetView
        Private ReadOnly list As New List(Of Column)
        Public ReadOnly Property [Default] As New Column(Nothing, -1) With {.Width = 60}

        Friend Sub New(sheet As SheetView)
            Me.Sheet = sheet
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return list(index)
            End Get
        End Property

        ' The column whose label (or header text) equals label; Nothing when there is none.
        Default Public ReadOnly Property Item(label As String) As Column
            Get
                Return list.Find(Function(c) c.Label = label OrElse Sheet.HeaderText(c.Index) = label)
            End Get
        End Property

        Public Function [Get](index As Integer) As Column
            Return list(index)
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property

        Friend Sub SetCount(n As Integer)
            If n < list.Count Then list.RemoveRange(n, list.Count - n)
            While list.Count < n
                list.Add(New Column(Me, list.Count))
            End While
        End Sub
    End Class

    Public Class Row
        Private ReadOnly owner As RowCollection
        Private mHeight As Single = -1
        Public ReadOnly Property Index As Integer
        Public Property VisualStyles As VisualStyles

        Friend Sub New(owner As RowCollection, index As Integer)
            Me.owner = owner
            Me.Index = index
        End Sub

        ' Rows whose height was never set use Rows.Default.Height.
        Public Property Height As Single
            Get
                Return If(mHeight < 0, owner.Default.Height, mHeight)
            End Get
            Set(v As Single)
                mHeight = v
                owner?.Sheet.Touch()
            End Set
        End Property
    End Class

    Public Class RowCollection
        Friend ReadOnly Sheet As SheetView
        Private ReadOnly list As New List(Of Row)
        Public ReadOnly Property [Default] As New Row(Nothing, -1) With {.Height = 20}

        Friend Sub New(sheet As SheetView, count As Integer)
            Me.Sheet = sheet
            SetCount(count)
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                Return list(index)
            End Get
        End Property

        Public Function [Get](index As Integer) As Row
            Return list(index)
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property

        Friend Sub SetCount(n As Integer)
            If n < list.Count Then list.RemoveRange(n, list.Count - n)
            While list.Count < n
                list.Add(New Row(Me, list.Count))
            End While
        End Sub
    End Class

    ' ColumnHeader, RowHeader, ColumnFooter and FilterBar of a sheet.
    Public Class HeaderArea
        Public ReadOnly Property Cells As CellCollection
        Public ReadOnly Property Rows As RowCollection
        Public ReadOnly Property Columns As ColumnCollection
        Public ReadOnly Property DefaultStyle As New StyleInfo

        Friend Sub New(sheet As SheetView)
            Cells = New CellCollection(sheet)
            Rows = New RowCollection(sheet, 1)
            Columns = New ColumnCollection(sheet)
        End Sub
    End Class

    Public Class SheetView
        Implements ISupportInitialize
        Friend Owner As FpSpread
        Friend ReadOnly Selections As New List(Of CellRange)
        Private mZoom As Single = 1
        Public Property SheetName As String = "Sheet1"
        Public Property ReferenceStyle As Model.ReferenceStyle
        Public Property OperationMode As OperationMode
        Public Property ActiveSkin As DefaultSkins
        Public Property ActiveRowIndex As Integer = -1
        Public Property ActiveColumnIndex As Integer = -1
        Public ReadOnly Property DefaultStyle As New StyleInfo
        Public ReadOnly Property ColumnFooterSheetCornerStyle As New StyleInfo
        Public ReadOnly Property FilterBarHeaderStyle As New StyleInfo
        Public ReadOnly Property SheetCornerStyle As New StyleInfo
        Public ReadOnly Property Cells As CellCollection
        Public ReadOnly Property Columns As ColumnCollection
        Public ReadOnly Property Rows As RowCollection
        Public ReadOnly Property ColumnHeader As HeaderArea
        Public ReadOnly Property RowHeader As HeaderArea
        Public ReadOnly Property ColumnFooter As HeaderArea
        Public ReadOnly Property FilterBar As HeaderArea

        ''' <summary>
        ''' A new sheet here starts with no rows or columns, because Clear sets both counts to zero;
        ''' a new Spread SheetView starts with 500 rows and 26 columns.
        ''' </summary>
        Public Sub New()
            Clear()
        End Sub

        ' Empties the sheet: no rows, columns or cells, nothing active or selected.
        ' (VB lets a class assign the _Name field behind its ReadOnly auto-properties.)
        Friend Sub Clear()
            _Cells = New CellCollection(Me)
            _Columns = New ColumnCollection(Me)
            _Rows = New RowCollection(Me, 0)
            _ColumnHeader = New HeaderArea(Me)
            _RowHeader = New HeaderArea(Me)
            _ColumnFooter = New HeaderArea(Me)
            _FilterBar = New HeaderArea(Me)
            ActiveRowIndex = -1
            ActiveColumnIndex = -1
            Selections.Clear()
            Touch()
        End Sub

        Public Sub Reset()
            Clear()
            OperationMode = OperationMode.Normal
            mZoom = 1
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Touch()
        End Sub

        ' layout False: only a repaint is needed.
        Friend Sub Touch(Optional layout As Boolean = True)
            If Not layout Then Owner?.Invalidate() Else Owner?.Changed()
        End Sub

        Public Property RowCount As Integer
            Get
                Return Rows.Count
            End Get
            Set(v As Integer)
                Resize(v, ColumnCount)
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                Return Columns.Count
            End Get
            Set(v As Integer)
                Resize(RowCount, v)
            End Set
        End Property

        Private Sub Resize(rows As Integer, cols As Integer)
            If rows < RowCount OrElse cols < ColumnCount Then
                Cells.Trim(rows, cols)
                Selections.Clear()
                If ActiveRowIndex >= rows OrElse ActiveColumnIndex >= cols Then SetActiveCell(-1, -1)
            End If
            Me.Rows.SetCount(rows)
            Columns.SetCount(cols)
            Touch()
        End Sub

        Public Property ZoomFactor As Single
            Get
                Return mZoom
            End Get
            Set(v As Single)
                mZoom = v
                Touch()
            End Set
        End Property

        Public ReadOnly Property ActiveCell As Cell
            Get
                If ActiveRowIndex < 0 OrElse ActiveColumnIndex < 0 OrElse
                    ActiveRowIndex >= RowCount OrElse ActiveColumnIndex >= ColumnCount Then Return Nothing
                Return Cells(ActiveRowIndex, ActiveColumnIndex)
            End Get
        End Property

        Public Sub SetActiveCell(row As Integer, column As Integer)
            ActiveRowIndex = row
            ActiveColumnIndex = column
            Selections.Clear()
            Touch()
        End Sub

        Public Function GetSelections() As CellRange()
            If Selections.Count > 0 Then Return Selections.ToArray()
            If ActiveCell IsNot Nothing Then Return {New CellRange(ActiveRowIndex, ActiveColumnIndex, 1, 1)}
            Return {}
        End Function

        ' Header cell value if set, else the column label.
        Friend Function HeaderText(column As Integer) As String
            Dim t = ColumnHeader.Cells.Find(0, column)?.Text
            Return If(String.IsNullOrEmpty(t), Columns(column).Label, t)
        End Function

        Friend Function ColWidth(c As Integer) As Single
            Return If(Columns(c).Visible, Columns(c).Width, 0)
        End Function

        ' Zoomed pixel distance from the start of row/column a to the start of b (negative if b < a).
        Friend Function Span(rows As Boolean, a As Integer, b As Integer, z As Single) As Single
            If b < a Then Return -Span(rows, b, a, z)
            Dim t As Single
            For i = a To b - 1
                t += If(rows, Me.Rows(i).Height, ColWidth(i))
            Next
            Return t * z
        End Function

        Friend Function ZoomFont(z As Single) As Font
            Dim f = If(Owner?.Font, Control.DefaultFont)
            Return New Font(f.FontFamily, Math.Max(1, f.Size * z), f.Style, f.Unit)
        End Function

        ' Draws rows firstRow..lastRow with their top-left at (0,0): values, images and borders on white.
        Public Sub PaintCells(g As Graphics, firstRow As Integer, lastRow As Integer, zoom As Single)
            Using f = ZoomFont(zoom)
                Draw(g, firstRow, lastRow, zoom, False, f)
            End Using
        End Sub

        Friend Sub Draw(g As Graphics, r0 As Integer, r1 As Integer, z As Single, grid As Boolean, font As Font)
            r1 = Math.Min(r1, RowCount - 1)
            If r0 < 0 OrElse r1 < r0 OrElse ColumnCount = 0 Then Return
            ' This stub always paints cells on white with black text and black single-line
            ' borders. DefaultStyle, the corner styles and the header areas' styles are stored but
            ' never read when drawing, whereas Spread paints cells with the colors of their
            ' styles.
            g.FillRectangle(Brushes.White, 0, 0, Span(False, 0, ColumnCount, z), Span(True, r0, r1 + 1, z))
            Dim y As Single = 0
            For r = r0 To r1
                Dim h = Rows(r).Height * z, x As Single = 0
                For c = 0 To ColumnCount - 1
                    Dim w = ColWidth(c) * z
                    If w > 0 Then
                        Dim rc = Rectangle.FromLTRB(CInt(x), CInt(y), CInt(x + w), CInt(y + h))
                        If grid Then
                            g.DrawLine(Pens.Gainsboro, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
                            g.DrawLine(Pens.Gainsboro, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
                        End If
                        Dim cell = Cells.Find(r, c)
                        If cell IsNot Nothing Then DrawCell(g, cell, rc, font)
                    End If
                    x += w
                Next
                y += h
            Next
        End Sub

        Private Sub DrawCell(g As Graphics, cell As Cell, rc As Rectangle, font As Font)
            Dim col = Columns(cell.Column), img = TryCast(cell.Value, Image)
            If img IsNot Nothing Then
                Dim k = Math.Min(rc.Width / img.Width, rc.Height / img.Height)
                Dim w = CSng(img.Width * k), h = CSng(img.Height * k)
                g.DrawImage(img, CSng(rc.X + (rc.Width - w) / 2), CSng(rc.Y + (rc.Height - h) / 2), w, h)
            ElseIf cell.Text <> "" Then
                Using sf As New StringFormat
                    Select Case col.HorizontalAlignment
                        Case CellHorizontalAlignment.Center : sf.Alignment = StringAlignment.Center
                        Case CellHorizontalAlignment.Right : sf.Alignment = StringAlignment.Far
                        Case CellHorizontalAlignment.General
                            If Not TypeOf cell.Value Is String AndAlso IsNumeric(cell.Value) Then sf.Alignment = StringAlignment.Far
                    End Select
                    sf.LineAlignment = If(col.VerticalAlignment = CellVerticalAlignment.Top, StringAlignment.Near,
                        If(col.VerticalAlignment = CellVerticalAlignment.Bottom, StringAlignment.Far, StringAlignment.Center))
                    g.DrawString(cell.Text, font, Brushes.Black, New RectangleF(rc.X + 2, rc.Y + 1, rc.Width - 4, rc.Height - 2), sf)
                End Using
            End If
            Dim b = cell.Border
            If b Is Nothing Then Return
            If b.Left = ComplexBorderSideStyle.Single Then g.DrawLine(Pens.Black, rc.Left, rc.Top, rc.Left, rc.Bottom - 1)
            If b.Top = ComplexBorderSideStyle.Single Then g.DrawLine(Pens.Black, rc.Left, rc.Top, rc.Right - 1, rc.Top)
            If b.Right = ComplexBorderSideStyle.Single Then g.DrawLine(Pens.Black, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
            If b.Bottom = ComplexBorderSideStyle.Single Then g.DrawLine(Pens.Black, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
        End Sub
    End Class

    Public Class CellClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property ColumnHeader As Boolean
        Public ReadOnly Property Button As MouseButtons
        Public Property Cancel As Boolean

        Public Sub New(row As Integer, column As Integer, columnHeader As Boolean, button As MouseButtons)
            Me.Row = row
            Me.Column = column
            Me.ColumnHeader = columnHeader
            Me.Button = button
        End Sub
    End Class

    Public Class TopChangeEventArgs
        Inherits EventArgs
        Public ReadOnly Property OldTop As Integer
        Public ReadOnly Property NewTop As Integer

        Public Sub New(oldTop As Integer, newTop As Integer)
            Me.OldTop = oldTop
            Me.NewTop = newTop
        End Sub
    End Class
End Namespace
