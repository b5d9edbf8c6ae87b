Partial Public Class frm_PKEdit
    Inherits System.Windows.Forms.Form

#Region " 釋放資源 "
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
#End Region

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    Friend WithEvents lblGroupName As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents lblUserPwd As System.Windows.Forms.Label
    Friend WithEvents lblLink As System.Windows.Forms.Label
    Friend WithEvents lblMemo As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents txtUserPwd As System.Windows.Forms.TextBox
    Friend WithEvents txtLink As System.Windows.Forms.TextBox
    Friend WithEvents txtMemo As System.Windows.Forms.TextBox
    Friend WithEvents cboGroupName As System.Windows.Forms.ComboBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_PKEdit))
        Me.lblGroupName = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.lblUserPwd = New System.Windows.Forms.Label()
        Me.lblLink = New System.Windows.Forms.Label()
        Me.lblMemo = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.txtUserPwd = New System.Windows.Forms.TextBox()
        Me.txtLink = New System.Windows.Forms.TextBox()
        Me.txtMemo = New System.Windows.Forms.TextBox()
        Me.cboGroupName = New System.Windows.Forms.ComboBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblGroupName
        '
        Me.lblGroupName.Location = New System.Drawing.Point(8, 8)
        Me.lblGroupName.Name = "lblGroupName"
        Me.lblGroupName.Size = New System.Drawing.Size(88, 23)
        Me.lblGroupName.TabIndex = 8
        Me.lblGroupName.Tag = "2008"
        Me.lblGroupName.Text = "Group Name:"
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(8, 40)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(88, 23)
        Me.lblTitle.TabIndex = 9
        Me.lblTitle.Tag = "2009"
        Me.lblTitle.Text = "Title:"
        '
        'lblUserName
        '
        Me.lblUserName.Location = New System.Drawing.Point(8, 72)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(88, 23)
        Me.lblUserName.TabIndex = 10
        Me.lblUserName.Tag = "2000"
        Me.lblUserName.Text = "User Name:"
        '
        'lblUserPwd
        '
        Me.lblUserPwd.Location = New System.Drawing.Point(8, 104)
        Me.lblUserPwd.Name = "lblUserPwd"
        Me.lblUserPwd.Size = New System.Drawing.Size(88, 23)
        Me.lblUserPwd.TabIndex = 11
        Me.lblUserPwd.Tag = "2001"
        Me.lblUserPwd.Text = "User Password:"
        '
        'lblLink
        '
        Me.lblLink.Location = New System.Drawing.Point(8, 136)
        Me.lblLink.Name = "lblLink"
        Me.lblLink.Size = New System.Drawing.Size(88, 23)
        Me.lblLink.TabIndex = 12
        Me.lblLink.Tag = "2010"
        Me.lblLink.Text = "Link:"
        '
        'lblMemo
        '
        Me.lblMemo.Location = New System.Drawing.Point(8, 168)
        Me.lblMemo.Name = "lblMemo"
        Me.lblMemo.Size = New System.Drawing.Size(88, 23)
        Me.lblMemo.TabIndex = 13
        Me.lblMemo.Tag = "2011"
        Me.lblMemo.Text = "Memo:"
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(96, 40)
        Me.txtTitle.MaxLength = 30
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(224, 21)
        Me.txtTitle.TabIndex = 1
        Me.txtTitle.Text = ""
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(96, 72)
        Me.txtUserName.MaxLength = 30
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(224, 21)
        Me.txtUserName.TabIndex = 2
        Me.txtUserName.Text = ""
        '
        'txtUserPwd
        '
        Me.txtUserPwd.Location = New System.Drawing.Point(96, 104)
        Me.txtUserPwd.MaxLength = 30
        Me.txtUserPwd.Name = "txtUserPwd"
        Me.txtUserPwd.Size = New System.Drawing.Size(224, 21)
        Me.txtUserPwd.TabIndex = 3
        Me.txtUserPwd.Text = ""
        '
        'txtLink
        '
        Me.txtLink.Location = New System.Drawing.Point(96, 136)
        Me.txtLink.MaxLength = 30
        Me.txtLink.Name = "txtLink"
        Me.txtLink.Size = New System.Drawing.Size(224, 21)
        Me.txtLink.TabIndex = 4
        Me.txtLink.Text = ""
        '
        'txtMemo
        '
        Me.txtMemo.Location = New System.Drawing.Point(96, 160)
        Me.txtMemo.MaxLength = 225
        Me.txtMemo.Multiline = True
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMemo.Size = New System.Drawing.Size(224, 80)
        Me.txtMemo.TabIndex = 5
        Me.txtMemo.Text = ""
        '
        'cboGroupName
        '
        Me.cboGroupName.Location = New System.Drawing.Point(96, 8)
        Me.cboGroupName.MaxLength = 30
        Me.cboGroupName.Name = "cboGroupName"
        Me.cboGroupName.Size = New System.Drawing.Size(224, 23)
        Me.cboGroupName.TabIndex = 0
        '
        'cmdSave
        '
        Me.cmdSave.Enabled = False
        Me.cmdSave.Location = New System.Drawing.Point(152, 248)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(72, 24)
        Me.cmdSave.TabIndex = 6
        Me.cmdSave.Tag = "3009"
        Me.cmdSave.Text = "&Save"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(240, 248)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(72, 24)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Tag = "3005"
        Me.cmdCancel.Text = "&Cancel"
        '
        'frm_PKEdit
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(320, 279)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdCancel, Me.cmdSave, Me.cboGroupName, Me.txtMemo, Me.txtLink, Me.txtUserPwd, Me.txtUserName, Me.txtTitle, Me.lblMemo, Me.lblLink, Me.lblUserPwd, Me.lblUserName, Me.lblTitle, Me.lblGroupName})
        Me.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm_PKEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit record"
        Me.ResumeLayout(False)

    End Sub

End Class
