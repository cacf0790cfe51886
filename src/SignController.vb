' Shows a userSign signature pad over a parent control, keeps the mouse pointer inside the pad,
' and stores the signed image in a FarPoint Spread cell. Show places the pad according to
' SignLocation and starts a timer that clamps the cursor. When the pad raises Signed, the image is
' re-raised, written to the cell, and the pad and timer are disposed.
Imports System.ComponentModel
Imports pelnodexControls
Imports FarPoint.Win.Spread

Public Class SignController

    Public Event Signed(image As Image)

    WithEvents uSign As userSign
    WithEvents focusTimer As Timer

    Dim sprCell As Cell
    ''' <summary>
    ''' Only SetLocation reads this, and only during Show, so it must be set before Show to take
    ''' effect.
    ''' </summary>
    <DefaultValue(SignLoc.Center)>
    Public Property SignLocation() As SignLoc = SignLoc.Center

    Public Sub Show(parent As Control, sprCell As Cell)
        Me.sprCell = sprCell

        parent.SuspendLayout()
        uSign = New userSign With {.Visible = False}
        parent.Controls.Add(uSign)
        Call SetLocation(parent)
        uSign.Visible = True
        uSign.BringToFront()
        parent.ResumeLayout()

        ' No Interval is set, so the WinForms timer ticks at its default of 100 ms.
        focusTimer = New Timer
        focusTimer.Start()
        Dim signCtrl As pelnodexControls.userSign = uSign.UserSign1
        ' The screen origin is captured once here, and each tick clamps the cursor to this origin
        ' plus the pad's size; for example, with origin (100,200) and a 300x150 pad, a cursor at
        ' (50,400) is moved to (100,350).
        Dim padOrigin As Point = uSign.UserSign1.PointToScreen(New Point(0, 0))

        AddHandler focusTimer.Tick, Sub(ss, ee)
                                        Dim loc As Point = Cursor.Position
                                        If loc.X < padOrigin.X Then
                                            loc.X = padOrigin.X
                                        End If
                                        If loc.Y < padOrigin.Y Then
                                            loc.Y = padOrigin.Y
                                        End If

                                        Dim right As Integer = padOrigin.X + signCtrl.Width
                                        Dim bottom As Integer = padOrigin.Y + signCtrl.Height
                                        If loc.X > right Then
                                            loc.X = right
                                        End If
                                        If loc.Y > bottom Then
                                            loc.Y = bottom
                                        End If

                                        Cursor.Position = loc
                                    End Sub
    End Sub

    Private Sub SetLocation(parent As Control)
        ' Division yields a Double that is rounded when assigned to Integer; for example, an
        ' 800x600 parent and a 400x200 pad give (200,200) for Center and (370,200) for Right,
        ' which keeps a 30-pixel margin.
        Dim centerX As Integer = parent.Width / 2
        Dim centerY As Integer = parent.Height / 2
        Dim ucWidth As Integer = uSign.Width / 2
        Dim ucHeight As Integer = uSign.Height / 2
        Dim leftX As Integer
        Dim leftY As Integer

        Select Case SignLocation
            Case SignLoc.Center
                leftX = centerX - ucWidth
                leftY = centerY - ucHeight

            Case SignLoc.Left
                leftX = 30
                leftY = centerY - ucHeight

            Case SignLoc.Top
                leftX = centerX - ucWidth
                leftY = 30

            Case SignLoc.Right
                leftX = parent.Width - uSign.Width - 30
                leftY = centerY - ucHeight

            Case SignLoc.Bottom
                leftX = centerX - ucWidth
                leftY = parent.Height - uSign.Height - 30

        End Select

        uSign.Location = New Point(leftX, leftY)
    End Sub
    Public Enum SignLoc
        Center
        Left
        Top
        Right
        Bottom
    End Enum
    Public Sub Dispose()
        If uSign IsNot Nothing Then uSign.Dispose()
        If focusTimer IsNot Nothing Then focusTimer.Dispose()
    End Sub
    ''' <summary>
    ''' Listeners receive the image before the cell is written and before the pad is removed.
    ''' </summary>
    Private Sub uSign_Signed(image As Image) Handles uSign.Signed
        RaiseEvent Signed(image)

        sprCell.Value = image

        Dispose()
    End Sub


End Class
