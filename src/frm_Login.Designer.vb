Partial Class frm_Login
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_Login))
        Me.mnuLanguageControl = New System.Windows.Forms.MainMenu()
        Me.mnuLanguage = New System.Windows.Forms.MenuItem()
        Me.mnuLanguageEng = New System.Windows.Forms.MenuItem()
        Me.mnuLanguageTC = New System.Windows.Forms.MenuItem()
        Me.mnuLanguageSC = New System.Windows.Forms.MenuItem()
        Me.mnuHelp = New System.Windows.Forms.MenuItem()
        Me.mnuHelpAbout = New System.Windows.Forms.MenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtUserPwd = New System.Windows.Forms.TextBox()
        Me.cboUserName = New System.Windows.Forms.ComboBox()
        Me.lblUserPwd = New System.Windows.Forms.Label()
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.cmdNewUser = New System.Windows.Forms.Button()
        Me.cmdDeleteUser = New System.Windows.Forms.Button()
        Me.cmdChangePwd = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuLanguageControl
        '
        Me.mnuLanguageControl.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuLanguage, Me.mnuHelp})
        '
        'mnuLanguage
        '
        Me.mnuLanguage.Index = 0
        Me.mnuLanguage.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuLanguageEng, Me.mnuLanguageTC, Me.mnuLanguageSC})
        Me.mnuLanguage.Text = "Language"
        '
        'mnuLanguageEng
        '
        Me.mnuLanguageEng.Index = 0
        Me.mnuLanguageEng.Text = "English"
        '
        'mnuLanguageTC
        '
        Me.mnuLanguageTC.Index = 1
        Me.mnuLanguageTC.Text = "Traditional Chinese"
        '
        'mnuLanguageSC
        '
        Me.mnuLanguageSC.Index = 2
        Me.mnuLanguageSC.Text = "Simplified Chinese"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 1
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpAbout})
        Me.mnuHelp.Text = "Help"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Index = 0
        Me.mnuHelpAbout.Text = "About"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtUserPwd, Me.cboUserName, Me.lblUserPwd, Me.lblUserName})
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(352, 80)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtUserPwd
        '
        Me.txtUserPwd.Location = New System.Drawing.Point(120, 48)
        Me.txtUserPwd.MaxLength = 30
        Me.txtUserPwd.Name = "txtUserPwd"
        Me.txtUserPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtUserPwd.Size = New System.Drawing.Size(224, 21)
        Me.txtUserPwd.TabIndex = 3
        Me.txtUserPwd.Text = ""
        '
        'cboUserName
        '
        Me.cboUserName.Location = New System.Drawing.Point(120, 16)
        Me.cboUserName.MaxLength = 30
        Me.cboUserName.Name = "cboUserName"
        Me.cboUserName.Size = New System.Drawing.Size(224, 23)
        Me.cboUserName.Sorted = True
        Me.cboUserName.TabIndex = 2
        '
        'lblUserPwd
        '
        Me.lblUserPwd.Location = New System.Drawing.Point(8, 48)
        Me.lblUserPwd.Name = "lblUserPwd"
        Me.lblUserPwd.TabIndex = 1
        Me.lblUserPwd.Tag = "2001"
        Me.lblUserPwd.Text = "User Password:"
        '
        'lblUserName
        '
        Me.lblUserName.Location = New System.Drawing.Point(8, 16)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.TabIndex = 0
        Me.lblUserName.Tag = "2000"
        Me.lblUserName.Text = "User Name:"
        '
        'cmdNewUser
        '
        Me.cmdNewUser.Location = New System.Drawing.Point(8, 88)
        Me.cmdNewUser.Name = "cmdNewUser"
        Me.cmdNewUser.Size = New System.Drawing.Size(75, 32)
        Me.cmdNewUser.TabIndex = 1
        Me.cmdNewUser.Tag = "3000"
        Me.cmdNewUser.Text = "&New User"
        '
        'cmdDeleteUser
        '
        Me.cmdDeleteUser.Location = New System.Drawing.Point(96, 88)
        Me.cmdDeleteUser.Name = "cmdDeleteUser"
        Me.cmdDeleteUser.Size = New System.Drawing.Size(75, 32)
        Me.cmdDeleteUser.TabIndex = 2
        Me.cmdDeleteUser.Tag = "3002"
        Me.cmdDeleteUser.Text = "&Delete User"
        '
        'cmdChangePwd
        '
        Me.cmdChangePwd.Location = New System.Drawing.Point(184, 88)
        Me.cmdChangePwd.Name = "cmdChangePwd"
        Me.cmdChangePwd.Size = New System.Drawing.Size(75, 32)
        Me.cmdChangePwd.TabIndex = 3
        Me.cmdChangePwd.Tag = "3003"
        Me.cmdChangePwd.Text = "&Change Password"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(272, 88)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 32)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Tag = "3004"
        Me.cmdOK.Text = "&OK"
        '
        'frm_Login
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(352, 123)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdOK, Me.cmdChangePwd, Me.cmdDeleteUser, Me.cmdNewUser, Me.GroupBox1})
        Me.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.mnuLanguageControl
        Me.Name = "frm_Login"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "1000"
        Me.Text = "Login"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents mnuLanguageEng As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLanguageTC As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLanguageSC As System.Windows.Forms.MenuItem
    Friend WithEvents cboUserName As System.Windows.Forms.ComboBox
    Friend WithEvents txtUserPwd As System.Windows.Forms.TextBox
    Friend WithEvents cmdNewUser As System.Windows.Forms.Button
    Friend WithEvents cmdDeleteUser As System.Windows.Forms.Button
    Friend WithEvents cmdChangePwd As System.Windows.Forms.Button
    Friend WithEvents mnuLanguageControl As System.Windows.Forms.MainMenu
    Friend WithEvents mnuLanguage As System.Windows.Forms.MenuItem
    Friend WithEvents lblUserPwd As System.Windows.Forms.Label
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
    Friend WithEvents cmdOK As System.Windows.Forms.Button

#End Region

End Class
