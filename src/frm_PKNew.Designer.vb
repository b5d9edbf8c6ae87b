Imports System.Resources

Partial Class frm_PKNew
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
    Friend WithEvents lblGroupName As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents lblUserPwd As System.Windows.Forms.Label
    Friend WithEvents lblLink As System.Windows.Forms.Label
    Friend WithEvents lblMemo As System.Windows.Forms.Label
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents txtUserPwd As System.Windows.Forms.TextBox
    Friend WithEvents txtLink As System.Windows.Forms.TextBox
    Friend WithEvents txtMemo As System.Windows.Forms.TextBox
    Private WithEvents cboGroupName As System.Windows.Forms.ComboBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As ResourceManager = New ResourceManager(GetType(frm_PKNew))
        Me.lblGroupName = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblUserName = New System.Windows.Forms.Label
        Me.lblUserPwd = New System.Windows.Forms.Label
        Me.lblLink = New System.Windows.Forms.Label
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.txtUserPwd = New System.Windows.Forms.TextBox
        Me.txtLink = New System.Windows.Forms.TextBox
        Me.txtMemo = New System.Windows.Forms.TextBox
        Me.lblMemo = New System.Windows.Forms.Label
        Me.cboGroupName = New System.Windows.Forms.ComboBox
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.lblStatus = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblGroupName
        '
        Me.lblGroupName.Location = New System.Drawing.Point(8, 8)
        Me.lblGroupName.Name = "lblGroupName"
        Me.lblGroupName.Size = New System.Drawing.Size(88, 23)
        Me.lblGroupName.TabIndex = 0
        Me.lblGroupName.Tag = "2008"
        Me.lblGroupName.Text = "Group Name:"
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(8, 40)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(88, 23)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Tag = "2009"
        Me.lblTitle.Text = "Title:"
        '
        'lblUserName
        '
        Me.lblUserName.Location = New System.Drawing.Point(8, 72)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(88, 23)
        Me.lblUserName.TabIndex = 2
        Me.lblUserName.Tag = "2000"
        Me.lblUserName.Text = "User Name:"
        '
        'lblUserPwd
        '
        Me.lblUserPwd.Location = New System.Drawing.Point(8, 104)
        Me.lblUserPwd.Name = "lblUserPwd"
        Me.lblUserPwd.Size = New System.Drawing.Size(88, 23)
        Me.lblUserPwd.TabIndex = 3
        Me.lblUserPwd.Tag = "2001"
        Me.lblUserPwd.Text = "User Password:"
        '
        'lblLink
        '
        Me.lblLink.Location = New System.Drawing.Point(8, 136)
        Me.lblLink.Name = "lblLink"
        Me.lblLink.Size = New System.Drawing.Size(88, 23)
        Me.lblLink.TabIndex = 4
        Me.lblLink.Tag = "2010"
        Me.lblLink.Text = "Link:"
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(96, 40)
        Me.txtTitle.MaxLength = 30
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(224, 21)
        Me.txtTitle.TabIndex = 7
        Me.txtTitle.Text = ""
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(96, 72)
        Me.txtUserName.MaxLength = 30
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(224, 21)
        Me.txtUserName.TabIndex = 8
        Me.txtUserName.Text = ""
        '
        'txtUserPwd
        '
        Me.txtUserPwd.Location = New System.Drawing.Point(96, 104)
        Me.txtUserPwd.MaxLength = 30
        Me.txtUserPwd.Name = "txtUserPwd"
        Me.txtUserPwd.Size = New System.Drawing.Size(224, 21)
        Me.txtUserPwd.TabIndex = 9
        Me.txtUserPwd.Text = ""
        '
        'txtLink
        '
        Me.txtLink.Location = New System.Drawing.Point(96, 136)
        Me.txtLink.MaxLength = 50
        Me.txtLink.Name = "txtLink"
        Me.txtLink.Size = New System.Drawing.Size(224, 21)
        Me.txtLink.TabIndex = 10
        Me.txtLink.Text = ""
        '
        'txtMemo
        '
        Me.txtMemo.Location = New System.Drawing.Point(96, 160)
        Me.txtMemo.MaxLength = 255
        Me.txtMemo.Multiline = True
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMemo.Size = New System.Drawing.Size(224, 80)
        Me.txtMemo.TabIndex = 11
        Me.txtMemo.Text = ""
        '
        'lblMemo
        '
        Me.lblMemo.Location = New System.Drawing.Point(8, 168)
        Me.lblMemo.Name = "lblMemo"
        Me.lblMemo.Size = New System.Drawing.Size(88, 23)
        Me.lblMemo.TabIndex = 5
        Me.lblMemo.Tag = "2011"
        Me.lblMemo.Text = "Memo:"
        '
        'cboGroupName
        '
        Me.cboGroupName.Location = New System.Drawing.Point(96, 8)
        Me.cboGroupName.MaxLength = 30
        Me.cboGroupName.Name = "cboGroupName"
        Me.cboGroupName.Size = New System.Drawing.Size(224, 23)
        Me.cboGroupName.Sorted = True
        Me.cboGroupName.TabIndex = 6
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(160, 248)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(72, 24)
        Me.cmdAdd.TabIndex = 12
        Me.cmdAdd.Tag = "3008"
        Me.cmdAdd.Text = "&Add"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(240, 248)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(72, 24)
        Me.cmdCancel.TabIndex = 13
        Me.cmdCancel.Tag = "3005"
        Me.cmdCancel.Text = "&Cancel"
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(8, 248)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(152, 23)
        Me.lblStatus.TabIndex = 14
        '
        'frm_PKNew
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(320, 279)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblStatus, Me.cmdCancel, Me.cmdAdd, Me.cboGroupName, Me.lblMemo, Me.txtMemo, Me.txtLink, Me.txtUserPwd, Me.txtUserName, Me.txtTitle, Me.lblLink, Me.lblUserPwd, Me.lblUserName, Me.lblTitle, Me.lblGroupName})
        Me.Font = New System.Drawing.Font("Times New Roman", 9, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm_PKNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add new record"
        Me.ResumeLayout(False)

    End Sub

End Class
