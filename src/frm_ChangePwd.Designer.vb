Partial Public Class frm_ChangePwd
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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
    Friend WithEvents lblNewPwd As System.Windows.Forms.Label
    Friend WithEvents lblConfirmPwd As System.Windows.Forms.Label
    Friend WithEvents txtNewPwd As System.Windows.Forms.TextBox
    Friend WithEvents txtConfirmPwd As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblNewPwd = New System.Windows.Forms.Label
        Me.lblConfirmPwd = New System.Windows.Forms.Label
        Me.txtNewPwd = New System.Windows.Forms.TextBox
        Me.txtConfirmPwd = New System.Windows.Forms.TextBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblNewPwd
        '
        Me.lblNewPwd.Location = New System.Drawing.Point(8, 8)
        Me.lblNewPwd.Name = "lblNewPwd"
        Me.lblNewPwd.TabIndex = 0
        Me.lblNewPwd.Tag = "2002"
        Me.lblNewPwd.Text = "New Password:"
        '
        'lblConfirmPwd
        '
        Me.lblConfirmPwd.Location = New System.Drawing.Point(8, 40)
        Me.lblConfirmPwd.Name = "lblConfirmPwd"
        Me.lblConfirmPwd.TabIndex = 1
        Me.lblConfirmPwd.Tag = "2003"
        Me.lblConfirmPwd.Text = "Confirm Password:"
        '
        'txtNewPwd
        '
        Me.txtNewPwd.Location = New System.Drawing.Point(112, 8)
        Me.txtNewPwd.Name = "txtNewPwd"
        Me.txtNewPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNewPwd.Size = New System.Drawing.Size(136, 21)
        Me.txtNewPwd.TabIndex = 2
        Me.txtNewPwd.Text = ""
        '
        'txtConfirmPwd
        '
        Me.txtConfirmPwd.Location = New System.Drawing.Point(112, 40)
        Me.txtConfirmPwd.Name = "txtConfirmPwd"
        Me.txtConfirmPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtConfirmPwd.Size = New System.Drawing.Size(136, 21)
        Me.txtConfirmPwd.TabIndex = 3
        Me.txtConfirmPwd.Text = ""
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(96, 72)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Tag = "3004"
        Me.cmdOK.Text = "&OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(176, 72)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 24)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Tag = "3005"
        Me.cmdCancel.Text = "&Cancel"
        '
        'frm_ChangePwd
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(258, 103)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdCancel, Me.cmdOK, Me.txtConfirmPwd, Me.txtNewPwd, Me.lblConfirmPwd, Me.lblNewPwd})
        Me.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm_ChangePwd"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "1001"
        Me.Text = "Change Password"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
