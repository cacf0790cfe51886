<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm환경설정
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm환경설정))
        Me.UserTitle1 = New userTitle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtComName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.iiZoom = New DevComponents.Editors.IntegerInput()
        Me.Panel1.SuspendLayout()
        CType(Me.iiZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UserTitle1
        '
        Me.UserTitle1.BackColor = System.Drawing.Color.Transparent
        Me.UserTitle1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UserTitle1.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.UserTitle1.Location = New System.Drawing.Point(0, 0)
        Me.UserTitle1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.UserTitle1.Name = "UserTitle1"
        Me.UserTitle1.ShowBackButton = True
        Me.UserTitle1.ShowSettingButton = False
        Me.UserTitle1.Size = New System.Drawing.Size(694, 37)
        Me.UserTitle1.TabIndex = 0
        Me.UserTitle1.Title = "환경설정"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.iiZoom)
        Me.Panel1.Controls.Add(Me.LabelX2)
        Me.Panel1.Controls.Add(Me.txtComName)
        Me.Panel1.Controls.Add(Me.LabelX1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 37)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(694, 619)
        Me.Panel1.TabIndex = 1
        '
        'txtComName
        '
        '
        '
        '
        Me.txtComName.Border.Class = "TextBoxBorder"
        Me.txtComName.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtComName.Font = New System.Drawing.Font("맑은 고딕", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtComName.Location = New System.Drawing.Point(262, 9)
        Me.txtComName.Name = "txtComName"
        Me.txtComName.PreventEnterBeep = True
        Me.txtComName.Size = New System.Drawing.Size(294, 33)
        Me.txtComName.TabIndex = 1
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("맑은 고딕", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX1.Location = New System.Drawing.Point(12, 9)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(279, 32)
        Me.LabelX1.Symbol = ChrW(&HF0DA)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = "동의서 연동 컴퓨터이름 : "
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Font = New System.Drawing.Font("맑은 고딕", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX2.Location = New System.Drawing.Point(12, 47)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(221, 32)
        Me.LabelX2.Symbol = ChrW(&HF0DA)
        Me.LabelX2.TabIndex = 2
        Me.LabelX2.Text = "동의서 크기 비율 : "
        '
        'iiZoom
        '
        '
        '
        '
        Me.iiZoom.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiZoom.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.iiZoom.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiZoom.Font = New System.Drawing.Font("맑은 고딕", 14.25!, System.Drawing.FontStyle.Bold)
        Me.iiZoom.Location = New System.Drawing.Point(211, 46)
        Me.iiZoom.MaxValue = 200
        Me.iiZoom.MinValue = 1
        Me.iiZoom.Name = "iiZoom"
        Me.iiZoom.ShowUpDown = True
        Me.iiZoom.Size = New System.Drawing.Size(80, 33)
        Me.iiZoom.TabIndex = 3
        Me.iiZoom.Value = 1
        '
        'frm환경설정
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(694, 656)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.UserTitle1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm환경설정"
        Me.Text = "frm환경설정"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.iiZoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UserTitle1 As userTitle
    Friend WithEvents Panel1 As Panel
    Friend WithEvents txtComName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents iiZoom As DevComponents.Editors.IntegerInput
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
End Class
