Partial Public Class frm_About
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
    Friend WithEvents lblThanks As System.Windows.Forms.Label
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents lblCopyRight As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_About))
        Me.lblThanks = New System.Windows.Forms.Label
        Me.lblEmail = New System.Windows.Forms.Label
        Me.cmdOK = New System.Windows.Forms.Button
        Me.lblCopyRight = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblThanks
        '
        Me.lblThanks.Location = New System.Drawing.Point(8, 16)
        Me.lblThanks.Name = "lblThanks"
        Me.lblThanks.Size = New System.Drawing.Size(312, 23)
        Me.lblThanks.TabIndex = 0
        Me.lblThanks.Text = "Thanks for using KcMemory Pad"
        Me.lblThanks.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblEmail
        '
        Me.lblEmail.Location = New System.Drawing.Point(8, 56)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(312, 32)
        Me.lblEmail.TabIndex = 1
        Me.lblEmail.Text = "If you have any question, bug report please email to jordan.vale@mail.example"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(232, 96)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(88, 24)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "&Ok"
        '
        'lblCopyRight
        '
        Me.lblCopyRight.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyRight.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblCopyRight.Location = New System.Drawing.Point(8, 112)
        Me.lblCopyRight.Name = "lblCopyRight"
        Me.lblCopyRight.Size = New System.Drawing.Size(192, 16)
        Me.lblCopyRight.TabIndex = 3
        Me.lblCopyRight.Text = "Copyright @ Jordan Vale 2001-2004"
        '
        'frm_About
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(328, 133)
        Me.Controls.Add(Me.lblCopyRight)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.lblThanks)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_About"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
