<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class userSign
    Inherits System.Windows.Forms.UserControl

    'UserControl은 구성 요소 목록을 정리하는 데 사용되는 Dispose를 재정의합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnl_outLine_top = New System.Windows.Forms.Panel()
        Me.pnl_outLine_bottom = New System.Windows.Forms.Panel()
        Me.pnl_outLine_right = New System.Windows.Forms.Panel()
        Me.pnl_outLine_left = New System.Windows.Forms.Panel()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.btnOk = New DevComponents.DotNetBar.ButtonX()
        Me.btnClear = New DevComponents.DotNetBar.ButtonX()
        Me.UserSign1 = New pelnodexControls.userSign()
        Me.SuspendLayout()
        '
        'pnl_outLine_top
        '
        Me.pnl_outLine_top.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_outLine_top.Location = New System.Drawing.Point(0, 0)
        Me.pnl_outLine_top.Name = "pnl_outLine_top"
        Me.pnl_outLine_top.Size = New System.Drawing.Size(410, 5)
        Me.pnl_outLine_top.TabIndex = 1
        '
        'pnl_outLine_bottom
        '
        Me.pnl_outLine_bottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnl_outLine_bottom.Location = New System.Drawing.Point(0, 304)
        Me.pnl_outLine_bottom.Name = "pnl_outLine_bottom"
        Me.pnl_outLine_bottom.Size = New System.Drawing.Size(410, 5)
        Me.pnl_outLine_bottom.TabIndex = 2
        '
        'pnl_outLine_right
        '
        Me.pnl_outLine_right.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnl_outLine_right.Location = New System.Drawing.Point(405, 5)
        Me.pnl_outLine_right.Name = "pnl_outLine_right"
        Me.pnl_outLine_right.Size = New System.Drawing.Size(5, 299)
        Me.pnl_outLine_right.TabIndex = 3
        '
        'pnl_outLine_left
        '
        Me.pnl_outLine_left.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnl_outLine_left.Location = New System.Drawing.Point(0, 5)
        Me.pnl_outLine_left.Name = "pnl_outLine_left"
        Me.pnl_outLine_left.Size = New System.Drawing.Size(5, 299)
        Me.pnl_outLine_left.TabIndex = 4
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("돋움", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX1.Location = New System.Drawing.Point(16, 16)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(134, 29)
        Me.LabelX1.Symbol = ChrW(&HF044)
        Me.LabelX1.TabIndex = 6
        Me.LabelX1.Text = "서명하세요."
        '
        'btnOk
        '
        Me.btnOk.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnOk.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnOk.Location = New System.Drawing.Point(318, 16)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 29)
        Me.btnOk.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnOk.Symbol = ChrW(&HF00C)
        Me.btnOk.TabIndex = 7
        '
        'btnClear
        '
        Me.btnClear.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnClear.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnClear.Location = New System.Drawing.Point(237, 16)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(75, 29)
        Me.btnClear.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnClear.Symbol = ChrW(&HF0E2)
        Me.btnClear.TabIndex = 8
        '
        'UserSign1
        '
        Me.UserSign1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UserSign1.IntervalOfDrawingEnded = 1500
        Me.UserSign1.Location = New System.Drawing.Point(16, 51)
        Me.UserSign1.Name = "UserSign1"
        Me.UserSign1.PenWidth = CType(3.0!, Single)
        Me.UserSign1.Size = New System.Drawing.Size(377, 241)
        Me.UserSign1.TabIndex = 5
        '
        'userSign
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(410, 309)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.LabelX1)
        Me.Controls.Add(Me.UserSign1)
        Me.Controls.Add(Me.pnl_outLine_left)
        Me.Controls.Add(Me.pnl_outLine_right)
        Me.Controls.Add(Me.pnl_outLine_bottom)
        Me.Controls.Add(Me.pnl_outLine_top)
        Me.Name = "userSign"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl_outLine_top As Panel
    Friend WithEvents pnl_outLine_bottom As Panel
    Friend WithEvents pnl_outLine_right As Panel
    Friend WithEvents pnl_outLine_left As Panel
    Friend WithEvents UserSign1 As pelnodexControls.userSign
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnOk As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnClear As DevComponents.DotNetBar.ButtonX
End Class
