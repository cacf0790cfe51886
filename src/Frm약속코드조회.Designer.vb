<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm약속코드조회
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.UserTitle1 = New norneVik.userTitle()
        Me.lvCodes = New System.Windows.Forms.ListView()
        Me.colCode = New System.Windows.Forms.ColumnHeader()
        Me.colText = New System.Windows.Forms.ColumnHeader()
        Me.SuspendLayout()
        '
        'UserTitle1
        '
        Me.UserTitle1.BackColor = System.Drawing.Color.White
        Me.UserTitle1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UserTitle1.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.UserTitle1.Name = "UserTitle1"
        Me.UserTitle1.ShowBackButton = True
        Me.UserTitle1.ShowSettingButton = False
        Me.UserTitle1.Size = New System.Drawing.Size(518, 37)
        Me.UserTitle1.TabIndex = 0
        Me.UserTitle1.Title = "약속코드조회"
        '
        'lvCodes
        '
        Me.lvCodes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colCode, Me.colText})
        Me.lvCodes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvCodes.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lvCodes.FullRowSelect = True
        Me.lvCodes.GridLines = True
        Me.lvCodes.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvCodes.HideSelection = False
        Me.lvCodes.MultiSelect = False
        Me.lvCodes.Name = "lvCodes"
        Me.lvCodes.TabIndex = 1
        Me.lvCodes.View = System.Windows.Forms.View.Details
        '
        'colCode
        '
        Me.colCode.Text = "코드"
        Me.colCode.Width = 110
        '
        'colText
        '
        Me.colText.Text = "내용"
        Me.colText.Width = 380
        '
        'Frm약속코드조회
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(520, 600)
        Me.Controls.Add(Me.lvCodes)
        Me.Controls.Add(Me.UserTitle1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Frm약속코드조회"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "약속코드조회"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UserTitle1 As userTitle
    Friend WithEvents lvCodes As System.Windows.Forms.ListView
    Friend WithEvents colCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents colText As System.Windows.Forms.ColumnHeader

End Class
