<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class userInfo
    Inherits System.Windows.Forms.UserControl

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
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.flpFields = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblHeader
        '
        Me.lblHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHeader.Font = New System.Drawing.Font("맑은 고딕", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblHeader.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(350, 34)
        Me.lblHeader.TabIndex = 0
        Me.lblHeader.Text = "환자 정보"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'flpFields
        '
        Me.flpFields.AutoScroll = True
        Me.flpFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpFields.Name = "flpFields"
        Me.flpFields.TabIndex = 1
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnSearch.ForeColor = System.Drawing.Color.White
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(350, 44)
        Me.btnSearch.TabIndex = 2
        Me.btnSearch.Text = "환자 검색"
        Me.btnSearch.UseVisualStyleBackColor = False
        '
        'userInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.flpFields)
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.btnSearch)
        Me.Name = "userInfo"
        Me.Size = New System.Drawing.Size(350, 345)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents flpFields As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnSearch As System.Windows.Forms.Button

End Class
