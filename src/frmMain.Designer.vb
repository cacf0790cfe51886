<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    '수정하려면 Windows Form 디자이너를 사용하여 수정하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.uList = New norneVik.userList()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.uList_his = New norneVik.userList()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.u_info = New norneVik.userInfo()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.UserTitle1 = New norneVik.userTitle()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.uList)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 37)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(429, 704)
        Me.Panel1.TabIndex = 3
        '
        'uList
        '
        Me.uList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uList.BackColor = System.Drawing.Color.White
        Me.uList.Header = "동의서 리스트"
        Me.uList.Location = New System.Drawing.Point(12, 7)
        Me.uList.Name = "uList"
        Me.uList.Size = New System.Drawing.Size(417, 692)
        Me.uList.TabIndex = 2
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.Splitter2)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(432, 37)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(368, 704)
        Me.Panel2.TabIndex = 5
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.uList_his)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 355)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(368, 349)
        Me.Panel4.TabIndex = 4
        '
        'uList_his
        '
        Me.uList_his.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uList_his.BackColor = System.Drawing.Color.White
        Me.uList_his.Header = "과거력"
        Me.uList_his.Location = New System.Drawing.Point(3, 3)
        Me.uList_his.Name = "uList_his"
        Me.uList_his.Size = New System.Drawing.Size(350, 341)
        Me.uList_his.TabIndex = 3
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Location = New System.Drawing.Point(0, 352)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(368, 3)
        Me.Splitter2.TabIndex = 3
        Me.Splitter2.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.u_info)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(368, 352)
        Me.Panel3.TabIndex = 2
        '
        'u_info
        '
        Me.u_info.Age = Nothing
        Me.u_info.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.u_info.BackColor = System.Drawing.Color.White
        Me.u_info.Chart = ""
        Me.u_info.Jinchal = Nothing
        Me.u_info.Location = New System.Drawing.Point(3, 4)
        Me.u_info.Name = "u_info"
        Me.u_info.Sex = Nothing
        Me.u_info.Size = New System.Drawing.Size(350, 345)
        Me.u_info.SuName = ""
        Me.u_info.TabIndex = 1
        Me.u_info.Ymd = Nothing
        Me.u_info.Yuhyung = Nothing
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter1.Location = New System.Drawing.Point(429, 37)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 704)
        Me.Splitter1.TabIndex = 6
        Me.Splitter1.TabStop = False
        '
        'UserTitle1
        '
        Me.UserTitle1.BackColor = System.Drawing.Color.Transparent
        Me.UserTitle1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UserTitle1.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.UserTitle1.Location = New System.Drawing.Point(0, 0)
        Me.UserTitle1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.UserTitle1.Name = "UserTitle1"
        Me.UserTitle1.ShowBackButton = False
        Me.UserTitle1.ShowSettingButton = True
        Me.UserTitle1.Size = New System.Drawing.Size(800, 37)
        Me.UserTitle1.TabIndex = 0
        Me.UserTitle1.Title = "동의서"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(800, 741)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.UserTitle1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.Text = "Form1"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UserTitle1 As userTitle
    Friend WithEvents u_info As userInfo
    Friend WithEvents uList As userList
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents uList_his As userList
    Friend WithEvents Splitter2 As Splitter
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Splitter1 As Splitter
End Class
