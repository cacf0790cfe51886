' A list control that adds two kinds of tiles to a flow panel and raises ItemClicked with the
' clicked tile's values. Every tile and all its nested child controls get the same click handler,
' and each control's Tag points back to its tile. The same controls are registered with the
' drag-to-scroll controller, which lets a click that ends a drag be ignored.
Imports pelnodexModCommon

Public Class userList

    Public Event ItemClicked(ByVal iv As ItemValue)

    Public Property Header As String
        Set(value As String)
            lblHeader.Text = value
        End Set
        Get
            Return lblHeader.Text
        End Get
    End Property

    Sub New()
        InitializeComponent()

        scrollController = New DragToScrollController(Me.fpnl)
    End Sub

    Public Sub Add(Title As String, Text As String)
        Dim ctr = New userList_tile(Title, Text)
        ctr.Height = 56
        ' Width is taken from the list's width when Add runs.
        ctr.Width = Me.Width - 18
        ctr.Margin = New Padding(4, 2, 4, 2)
        fpnl.Controls.Add(ctr)
        AddClickEvent(ctr)
    End Sub
    Public Sub Add(Ymd As String, Title As String, Text As String)
        Dim ctr = New userList_tile2(Ymd, Title, Text)
        ctr.Width = Me.Width - 25
        ctr.Margin = New Padding(4, 2, 4, 2)
        fpnl.Controls.Add(ctr)
        AddClickEvent(ctr)
    End Sub

    Public Sub Clear()
        ' The removed tiles are disposed, so each reload releases the old ones.
        Dim tiles = fpnl.Controls.Cast(Of Control).ToList()
        fpnl.Controls.Clear()
        ' Controls are collected before Clear so they can still be disposed after being detached
        ' from the panel.
        tiles.ForEach(Sub(tile) tile.Dispose())
    End Sub
    Private Sub AddClickEvent(ctrl As Control)

        ' The tile plus every descendant is wired, so clicking a label inside a tile still reports
        ' that tile.
        Dim cSet = New ControlSet(ctrl)
        Dim list As List(Of Control) = cSet.GetList_Control
        list.ForEach(
            Sub(control As Control)
                control.Tag = ctrl
                AddHandler control.Click, AddressOf Item_Click
            End Sub)
        scrollController.AddHandlerDragToControl(list.ToArray)
    End Sub
    Sub Item_Click(sender As Object, e As System.Windows.Forms.MouseEventArgs)

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim iv As ItemValue

            ' Any Tag that is not a userList_tile2 is cast to userList_tile, so another type would
            ' throw InvalidCastException.
            If TypeOf sender.Tag Is userList_tile2 Then
                With CType(sender.Tag, userList_tile2)
                    ' The key is filled with the title, so two tiles with the same title produce
                    ' equal keys.
                    iv = New ItemValue(.Title, .Title, .Text, .Ymd)
                End With
            Else
                With CType(sender.Tag, userList_tile)
                    iv = New ItemValue(.Title, .Title, .Text)
                End With
            End If
            ' A press that was part of a drag scroll does not raise ItemClicked.
            If Not scrollController.OnDragged Then
                RaiseEvent ItemClicked(iv)
            End If
        End If

    End Sub

    'ScrollController 관련  시작
    Dim scrollController As DragToScrollController

    Public Structure ItemValue
        Public key As String
        Public title As String
        Public text As String
        Public ymd As String
        ''' <summary>
        ''' Ymd stays Nothing for tiles built through the two-argument Add.
        ''' </summary>
        Public Sub New(key, title, text, Optional ymd = Nothing)
            Me.key = key
            Me.title = title
            Me.text = text
            Me.ymd = ymd
        End Sub
    End Structure

    Class ControlSet
        Private ReadOnly ctrl As Control
        Sub New(ctrl As Control)
            Me.ctrl = ctrl
        End Sub
        Public Function GetList_Control() As List(Of Control)

            Dim ctrlList As New List(Of Control)
            ctrlList.Add(ctrl)

            AddSubControls(ctrl, ctrlList)
            Return ctrlList

        End Function
        ''' <summary>
        ''' This is a depth-first walk, so a parent is listed before its children.
        ''' </summary>
        Private Sub AddSubControls(ctrl As Control, ctrlList As List(Of Control))

            For Each cChild As Control In ctrl.Controls
                ctrlList.Add(cChild)
                If cChild.HasChildren Then AddSubControls(cChild, ctrlList)
            Next
        End Sub
    End Class

End Class
