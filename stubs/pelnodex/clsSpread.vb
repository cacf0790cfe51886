' Stand-in for the EMR maker's framework (not available here): sheet-to-page bitmaps and cell borders.
Imports FarPoint.Win
Imports FarPoint.Win.Spread

Namespace pelnodexModComSpread
    ''' <summary>
    ''' Turns a FarPoint sheet into page bitmaps and edits cell borders. Pages are as wide as the
    ''' visible columns and 1.414 times that tall; trailing rows without text, image or border are
    ''' dropped, each page takes whole rows, and an empty sheet still yields one white page. Border
    ''' edits copy each selected cell's border and replace one side of it.
    ''' </summary>
    Public Class clsSpread
        ' Draws the sheet's used rows onto white pages as wide as its columns, cut at row boundaries at width * 1.414.
        Public Class SheetViewBitmapController
            Private ReadOnly sheet As SheetView

            Public Sub New(sheet As SheetView)
                Me.sheet = sheet
            End Sub

            Public Function GetBitmapList() As List(Of Bitmap)
                Dim width As Single = 0
                For c = 0 To sheet.ColumnCount - 1
                    If sheet.Columns(c).Visible Then width += sheet.Columns(c).Width
                Next
                Dim w = Math.Max(1, CInt(Math.Ceiling(width))), h = CInt(w * 1.414)
                Dim last = sheet.RowCount - 1
                While last >= 0 AndAlso Not Used(last)
                    last -= 1
                End While
                Dim pages As New List(Of Bitmap), first = 0
                Do
                    Dim r = first, used As Single = 0
                    While r <= last AndAlso (r = first OrElse used + sheet.Rows(r).Height <= h)
                        used += sheet.Rows(r).Height
                        r += 1
                    End While
                    Dim bmp As New Bitmap(w, h)
                    Using g = Graphics.FromImage(bmp)
                        g.Clear(Color.White)
                        If r > first Then sheet.PaintCells(g, first, r - 1, 1)
                    End Using
                    pages.Add(bmp)
                    first = r
                Loop While first <= last
                Return pages
            End Function

            Public Function GetBitmap() As Bitmap
                Return GetBitmapList()(0)
            End Function

            Private Function Used(r As Integer) As Boolean
                For c = 0 To sheet.ColumnCount - 1
                    Dim cell = sheet.Cells(r, c)
                    If cell.Text <> "" OrElse TypeOf cell.Value Is Image OrElse cell.Border IsNot Nothing Then Return True
                Next
                Return False
            End Function
        End Class

        ' Sets or clears one border side of every selected cell of the active sheet.
        Public Class BorderController
            Public Enum LinePosition
                Left
                Top
                Right
                Bottom
            End Enum

            Private ReadOnly spread As FpSpread

            Public Sub New(spread As FpSpread)
                Me.spread = spread
            End Sub

            Public Sub DrawLine(position As LinePosition, style As ComplexBorderSideStyle)
                Dim sv = spread.ActiveSheet
                For Each rg In sv.GetSelections()
                    For r = Math.Max(0, rg.Row) To If(rg.Row < 0 OrElse rg.RowCount < 0, sv.RowCount, rg.Row + rg.RowCount) - 1
                        For c = Math.Max(0, rg.Column) To If(rg.Column < 0 OrElse rg.ColumnCount < 0, sv.ColumnCount, rg.Column + rg.ColumnCount) - 1
                            Dim cell = sv.Cells(r, c), o = cell.Border
                            If o Is Nothing AndAlso style = ComplexBorderSideStyle.None Then Continue For
                            Dim b = If(o Is Nothing, New ComplexBorder, New ComplexBorder With {.Left = o.Left, .Top = o.Top, .Right = o.Right, .Bottom = o.Bottom})
                            Select Case position
                                Case LinePosition.Left : b.Left = style
                                Case LinePosition.Top : b.Top = style
                                Case LinePosition.Right : b.Right = style
                                Case Else : b.Bottom = style
                            End Select
                            cell.Border = b
                        Next
                    Next
                Next
            End Sub
        End Class
    End Class

    ' Exists for callers' Imports of it.
    Public Class FPDelegates
    End Class
End Namespace
