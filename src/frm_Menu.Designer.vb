Option Strict Off
Partial Public Class frm_Menu
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmdPK As System.Windows.Forms.Button
    Friend WithEvents cmdPPB As System.Windows.Forms.Button

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_Menu))
        Me.cmdPK = New System.Windows.Forms.Button
        Me.cmdPPB = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cmdPK
        '
        Me.cmdPK.Location = New System.Drawing.Point(8, 8)
        Me.cmdPK.Name = "cmdPK"
        Me.cmdPK.Size = New System.Drawing.Size(136, 32)
        Me.cmdPK.TabIndex = 0
        Me.cmdPK.Tag = "3006"
        Me.cmdPK.Text = "&Password Keeper"
        '
        'cmdPPB
        '
        Me.cmdPPB.Location = New System.Drawing.Point(152, 8)
        Me.cmdPPB.Name = "cmdPPB"
        Me.cmdPPB.Size = New System.Drawing.Size(136, 32)
        Me.cmdPPB.TabIndex = 1
        Me.cmdPPB.Tag = "3007"
        Me.cmdPPB.Text = "Personal Phone &Book"
        '
        'frm_Menu
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(296, 45)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdPPB, Me.cmdPK})
        Me.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm_Menu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "1002"
        Me.Text = "Menu"
        Me.ResumeLayout(False)

    End Sub

End Class
