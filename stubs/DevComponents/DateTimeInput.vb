' Stand-in for DotNetBar (not available here): the date input with its drop-down calendar.
Imports System.ComponentModel
Imports DevComponents.DotNetBar

Namespace DevComponents.Editors.DateTimeAdv
    ' The popup calendar; the designer's look properties are kept, not drawn.
    Public Class DropDownCalendar
        Inherits System.Windows.Forms.MonthCalendar

        Public Property DaySize As Size
        Public Property DisplayMonth As Date
        Public Property ClearButtonVisible As Boolean
        Public Property TodayButtonVisible As Boolean
        Public Property BackgroundStyle As New StyleInfo
        Public Property CommandsBackgroundStyle As New StyleInfo
        Public Property NavigationBackgroundStyle As New StyleInfo
    End Class

    ' Shows Value as yyyy-MM-dd (painted, so the control itself gets the mouse). The ButtonDropDown.Shortcut
    ' key (Alt+Down by default), or a click on the visible and enabled drop-down arrow, opens the calendar;
    ' picking a date there sets Value (ValueChanged when it changes) and closes it.
    Public Class DateTimeInput
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>
        ''' Value is always a Date painted as fixed yyyy-MM-dd text, and nothing can be typed into
        ''' the box. The library's DateTimeInput lets the user edit the date parts from the
        ''' keyboard, which IsInputReadOnly blocks, and with AllowEmptyState it can hold an empty
        ''' value. Here IsInputReadOnly and AllowEmptyState are only stored.
        ''' </summary>
        Private _value As Date = Date.Today
        Private ReadOnly _drop As New ToolStripDropDown With {.Padding = Padding.Empty}
        Public Event ValueChanged As EventHandler
        Public ReadOnly Property MonthCalendar As New DropDownCalendar With {.MaxSelectionCount = 1}
        Public Property ButtonDropDown As New InputButton With {.Shortcut = eShortcut.AltDown}
        Public Property BackgroundStyle As New StyleInfo
        Public Property Style As eDotNetBarStyle
        Public Property IsInputReadOnly As Boolean
        Public Property AllowEmptyState As Boolean
        Public Property InputHorizontalAlignment As eHorizontalAlignment

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
            BackColor = SystemColors.Window
            _drop.Items.Add(New ToolStripControlHost(MonthCalendar))
            AddHandler MonthCalendar.DateSelected, Sub(s, e)
                                                       _drop.Close()
                                                       Value = e.Start
                                                   End Sub
        End Sub

        Public Property Value As Date
            Get
                Return _value
            End Get
            Set(value As Date)
                If value = _value Then Return
                _value = value
                Invalidate()
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property IsPopupCalendarOpen As Boolean
            Get
                Return _drop.Visible
            End Get
            Set(value As Boolean)
                If value = _drop.Visible Then Return
                If value Then
                    If _value >= MonthCalendar.MinDate Then MonthCalendar.SetDate(_value)
                    _drop.Show(Me, 0, Height)
                Else
                    _drop.Close()
                End If
            End Set
        End Property

        Private ReadOnly Property ArrowBox As Rectangle
            Get
                Return New Rectangle(Width - Height, 0, Height, Height)
            End Get
        End Property

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            If ButtonDropDown.Shortcut <> eShortcut.None AndAlso keyData = CType(ButtonDropDown.Shortcut, Keys) Then
                IsPopupCalendarOpen = True
                Return True
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Focus()
            If ButtonDropDown.Visible AndAlso ButtonDropDown.Enabled AndAlso ArrowBox.Contains(e.Location) Then
                IsPopupCalendarOpen = True
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim r = ClientRectangle
            If ButtonDropDown.Visible Then
                r.Width -= Height
                Dim a = ArrowBox, c = New Point(a.X + a.Width \ 2, a.Y + a.Height \ 2)
                e.Graphics.FillPolygon(If(ButtonDropDown.Enabled, SystemBrushes.ControlText, SystemBrushes.GrayText),
                    {New Point(c.X - 4, c.Y - 2), New Point(c.X + 4, c.Y - 2), New Point(c.X, c.Y + 2)})
            End If
            TextRenderer.DrawText(e.Graphics, _value.ToString("yyyy-MM-dd"), Font, r, ForeColor, TextFormatFlags.VerticalCenter Or
                If(InputHorizontalAlignment = eHorizontalAlignment.Center, TextFormatFlags.HorizontalCenter,
                If(InputHorizontalAlignment = eHorizontalAlignment.Far, TextFormatFlags.Right, TextFormatFlags.Left)))
            ControlPaint.DrawBorder(e.Graphics, ClientRectangle, If(Focused, SystemColors.Highlight, SystemColors.ControlDark), ButtonBorderStyle.Solid)
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _drop.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
