Partial Class frm_Register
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
    Friend WithEvents lblDayLeft As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSIN As System.Windows.Forms.TextBox
    Friend WithEvents txtRegName As System.Windows.Forms.TextBox
    Friend WithEvents lblSN As System.Windows.Forms.Label
    Friend WithEvents lblRegName As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdRegister As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblDayLeft = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtSIN = New System.Windows.Forms.TextBox
        Me.txtRegName = New System.Windows.Forms.TextBox
        Me.lblSN = New System.Windows.Forms.Label
        Me.lblRegName = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdRegister = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDayLeft
        '
        Me.lblDayLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDayLeft.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDayLeft.Location = New System.Drawing.Point(8, 80)
        Me.lblDayLeft.Name = "lblDayLeft"
        Me.lblDayLeft.Size = New System.Drawing.Size(144, 32)
        Me.lblDayLeft.TabIndex = 6
        Me.lblDayLeft.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtSIN, Me.txtRegName, Me.lblSN, Me.lblRegName})
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(320, 72)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        '
        'txtSIN
        '
        Me.txtSIN.Location = New System.Drawing.Point(104, 40)
        Me.txtSIN.Name = "txtSIN"
        Me.txtSIN.Size = New System.Drawing.Size(208, 21)
        Me.txtSIN.TabIndex = 1
        Me.txtSIN.Text = ""
        '
        'txtRegName
        '
        Me.txtRegName.Location = New System.Drawing.Point(104, 9)
        Me.txtRegName.Name = "txtRegName"
        Me.txtRegName.Size = New System.Drawing.Size(208, 21)
        Me.txtRegName.TabIndex = 0
        Me.txtRegName.Text = ""
        '
        'lblSN
        '
        Me.lblSN.Location = New System.Drawing.Point(8, 41)
        Me.lblSN.Name = "lblSN"
        Me.lblSN.Size = New System.Drawing.Size(96, 23)
        Me.lblSN.TabIndex = 5
        Me.lblSN.Text = "Serial Number:"
        '
        'lblRegName
        '
        Me.lblRegName.Location = New System.Drawing.Point(8, 9)
        Me.lblRegName.Name = "lblRegName"
        Me.lblRegName.Size = New System.Drawing.Size(96, 23)
        Me.lblRegName.TabIndex = 4
        Me.lblRegName.Text = "Regester Name:"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(240, 80)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 32)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "&Cancel"
        '
        'cmdRegister
        '
        Me.cmdRegister.Location = New System.Drawing.Point(160, 80)
        Me.cmdRegister.Name = "cmdRegister"
        Me.cmdRegister.Size = New System.Drawing.Size(75, 32)
        Me.cmdRegister.TabIndex = 8
        Me.cmdRegister.Text = "&Register"
        '
        'frm_Register
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(322, 119)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdCancel, Me.cmdRegister, Me.GroupBox1, Me.lblDayLeft})
        Me.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm_Register"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Register"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
