' Stand-in for DotNetBar (not available here): its simple controls, the standard ones plus the designer's properties.
' LabelX and CheckBoxX start transparent so a PanelEx background shows through them.
Namespace DevComponents.DotNetBar
    ''' <summary>
    ''' ColorTable, Style, Symbol and SymbolSize are only stored, so this draws as a plain Button;
    ''' the library's ButtonX paints with its color table and draws the symbol glyph.
    ''' </summary>
    Public Class ButtonX
        Inherits Button

        Public Property ColorTable As eButtonColor
        Public Property Style As eDotNetBarStyle
        Public Property Symbol As String = ""
        Public Property SymbolSize As Single
        Public Property TextColor As Color
            Get
                Return ForeColor
            End Get
            Set(value As Color)
                ForeColor = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Symbol, SymbolColor and SymbolSize are only stored here; the library's LabelX draws the
    ''' symbol beside its text.
    ''' </summary>
    Public Class LabelX
        Inherits Label

        Public Property BackgroundStyle As New StyleInfo
        Public Property Symbol As String = ""
        Public Property SymbolColor As Color
        Public Property SymbolSize As Single

        Public Sub New()
            BackColor = Color.Transparent
        End Sub

        Public Property PaddingLeft As Integer
            Get
                Return Padding.Left
            End Get
            Set(value As Integer)
                Padding = New Padding(value, Padding.Top, Padding.Right, Padding.Bottom)
            End Set
        End Property
    End Class

    ' Paints Style.BackColor1.Color (when set) as its background and a line border for eBorderType.SingleLine.
    Public Class PanelEx
        Inherits Panel

        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property DisabledBackColor As Color
        Public Property Style As New PanelStyle

        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            If Style.BackColor1.Color.IsEmpty Then
                MyBase.OnPaintBackground(e)
            Else
                Using b As New SolidBrush(Style.BackColor1.Color)
                    e.Graphics.FillRectangle(b, ClientRectangle)
                End Using
            End If
            If Style.Border = eBorderType.SingleLine Then
                ControlPaint.DrawBorder(e.Graphics, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            End If
        End Sub
    End Class
End Namespace

Namespace DevComponents.DotNetBar.Controls
    ' Shows WatermarkText in grey while the box is empty (and, for HideOnFocus, not focused).
    Public Class TextBoxX
        Inherits TextBox

        Private _watermark As String = ""
        Public Property Border As New StyleInfo
        Public Property PreventEnterBeep As Boolean
        Public Property WatermarkBehavior As eWatermarkBehavior

        Public Property WatermarkText As String
            Get
                Return _watermark
            End Get
            Set(value As String)
                _watermark = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub WndProc(ByRef m As Message)
            MyBase.WndProc(m)
            If m.Msg = &HF AndAlso Text = "" AndAlso _watermark <> "" AndAlso
                (WatermarkBehavior = eWatermarkBehavior.HideNonEmpty OrElse Not Focused) Then
                Using g = CreateGraphics()
                    TextRenderer.DrawText(g, _watermark, Font, ClientRectangle, SystemColors.GrayText, BackColor,
                                          TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                End Using
            End If
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If PreventEnterBeep AndAlso e.KeyChar = ChrW(13) Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub
    End Class

    ''' <summary>
    ''' CheckSignSize and Style are only stored, so the check mark keeps the standard CheckBox size
    ''' and look, unlike the library's CheckBoxX.
    ''' </summary>
    Public Class CheckBoxX
        Inherits CheckBox

        Public Property BackgroundStyle As New StyleInfo
        Public Property CheckSignSize As Size
        Public Property Style As eDotNetBarStyle

        Public Sub New()
            BackColor = Color.Transparent
        End Sub

        Public Property TextColor As Color
            Get
                Return ForeColor
            End Get
            Set(value As Color)
                ForeColor = value
            End Set
        End Property
    End Class
End Namespace
