Partial Class frm_PK
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents trvGroupName As System.Windows.Forms.TreeView
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents lblUserPwd As System.Windows.Forms.Label
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents llbLink As System.Windows.Forms.LinkLabel
    Friend WithEvents txtUserPwd As System.Windows.Forms.TextBox
    Friend WithEvents txtMemo As System.Windows.Forms.TextBox
    Friend WithEvents ctmPopupMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuiNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuiEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuiDelete As System.Windows.Forms.MenuItem
    Friend WithEvents tmrHotkey As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdMask As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_PK))
        Me.trvGroupName = New System.Windows.Forms.TreeView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdMask = New System.Windows.Forms.Button()
        Me.txtUserPwd = New System.Windows.Forms.TextBox()
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.lblUserPwd = New System.Windows.Forms.Label()
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.llbLink = New System.Windows.Forms.LinkLabel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtMemo = New System.Windows.Forms.TextBox()
        Me.ctmPopupMenu = New System.Windows.Forms.ContextMenu()
        Me.mnuiNew = New System.Windows.Forms.MenuItem()
        Me.mnuiEdit = New System.Windows.Forms.MenuItem()
        Me.mnuiDelete = New System.Windows.Forms.MenuItem()
        Me.tmrHotkey = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'trvGroupName
        '
        Me.trvGroupName.ImageIndex = -1
        Me.trvGroupName.Name = "trvGroupName"
        Me.trvGroupName.SelectedImageIndex = -1
        Me.trvGroupName.Size = New System.Drawing.Size(208, 264)
        Me.trvGroupName.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblTitle})
        Me.GroupBox1.Location = New System.Drawing.Point(208, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(368, 48)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Tag = "2004"
        Me.GroupBox1.Text = "Title"
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(8, 16)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(352, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdMask, Me.txtUserPwd, Me.txtUserName, Me.lblUserPwd, Me.lblUserName})
        Me.GroupBox2.Location = New System.Drawing.Point(208, 48)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(368, 80)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Tag = "2005"
        Me.GroupBox2.Text = "Password Data"
        '
        'cmdMask
        '
        Me.cmdMask.Enabled = False
        Me.cmdMask.Location = New System.Drawing.Point(304, 48)
        Me.cmdMask.Name = "cmdMask"
        Me.cmdMask.Size = New System.Drawing.Size(56, 23)
        Me.cmdMask.TabIndex = 4
        Me.cmdMask.Tag = "5012"
        Me.cmdMask.Text = "&UnMask"
        '
        'txtUserPwd
        '
        Me.txtUserPwd.Location = New System.Drawing.Point(120, 48)
        Me.txtUserPwd.Name = "txtUserPwd"
        Me.txtUserPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtUserPwd.ReadOnly = True
        Me.txtUserPwd.Size = New System.Drawing.Size(176, 21)
        Me.txtUserPwd.TabIndex = 3
        Me.txtUserPwd.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtUserPwd, "F8")
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(120, 24)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.ReadOnly = True
        Me.txtUserName.Size = New System.Drawing.Size(240, 21)
        Me.txtUserName.TabIndex = 2
        Me.txtUserName.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtUserName, "F7")
        '
        'lblUserPwd
        '
        Me.lblUserPwd.Location = New System.Drawing.Point(8, 48)
        Me.lblUserPwd.Name = "lblUserPwd"
        Me.lblUserPwd.Size = New System.Drawing.Size(112, 16)
        Me.lblUserPwd.TabIndex = 1
        Me.lblUserPwd.Tag = "2001"
        Me.lblUserPwd.Text = "User Password:"
        '
        'lblUserName
        '
        Me.lblUserName.Location = New System.Drawing.Point(8, 24)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(112, 16)
        Me.lblUserName.TabIndex = 0
        Me.lblUserName.Tag = "2000"
        Me.lblUserName.Text = "User Name:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.AddRange(New System.Windows.Forms.Control() {Me.llbLink})
        Me.GroupBox3.Location = New System.Drawing.Point(208, 128)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(352, 40)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Tag = "2006"
        Me.GroupBox3.Text = "Link"
        '
        'llbLink
        '
        Me.llbLink.Location = New System.Drawing.Point(8, 16)
        Me.llbLink.Name = "llbLink"
        Me.llbLink.Size = New System.Drawing.Size(336, 16)
        Me.llbLink.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.llbLink, "F9")
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtMemo})
        Me.GroupBox4.Location = New System.Drawing.Point(208, 168)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(352, 96)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Tag = "2007"
        Me.GroupBox4.Text = "Memo"
        '
        'txtMemo
        '
        Me.txtMemo.Location = New System.Drawing.Point(8, 16)
        Me.txtMemo.Multiline = True
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.ReadOnly = True
        Me.txtMemo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMemo.Size = New System.Drawing.Size(336, 72)
        Me.txtMemo.TabIndex = 0
        Me.txtMemo.Text = ""
        '
        'ctmPopupMenu
        '
        Me.ctmPopupMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuiNew, Me.mnuiEdit, Me.mnuiDelete})
        '
        'mnuiNew
        '
        Me.mnuiNew.Index = 0
        Me.mnuiNew.Text = "New"
        '
        'mnuiEdit
        '
        Me.mnuiEdit.Enabled = False
        Me.mnuiEdit.Index = 1
        Me.mnuiEdit.Text = "Edit"
        '
        'mnuiDelete
        '
        Me.mnuiDelete.Enabled = False
        Me.mnuiDelete.Index = 2
        Me.mnuiDelete.Text = "Delete"
        '
        'tmrHotkey
        '
        Me.tmrHotkey.Enabled = True
        Me.tmrHotkey.Interval = 500
        '
        'frm_PK
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(578, 271)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox4, Me.GroupBox3, Me.GroupBox1, Me.trvGroupName, Me.GroupBox2})
        Me.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm_PK"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "1003"
        Me.Text = "SolreLio Keeper V4.0"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
