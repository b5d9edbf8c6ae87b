' Collects a new password twice and hands it to the caller through the shared currChangePwd, which
' is set to the password on success and to an empty string on cancel. On load it runs the same
' translation path as the about dialog when the current language is not "en". That path stores the
' language in Data\Login.ini, tags the controls with ids, calls SetLanguage and looks up the title
' in the Language resource files.
Partial Public Class frm_ChangePwd

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Mono loses client height when ControlBox is set after ClientSize: give the designed size again.
        Me.ClientSize = New System.Drawing.Size(258, 103)

    End Sub

    Private Enum FrmChangePwd
        frmChangePwd_Text = 1001
        lblNewPwd_Text = 2002
        lblConfirmPwd_Text = 2003
        cmdOK_Text = 3004
        cmdCancel_Text = 3005
    End Enum

    Private Sub Set_frm_ChangeLanguage(ByVal Language As String)
        If Language = "en" Then
            Exit Sub
        Else
            Me.Visible = False
            Update_frm_ChangePwdLanguage(Language)
            Me.Visible = True
        End If
    End Sub

    Private Sub Set_frm_ChangePwdLanguageNumb()
        ' As in the about dialog, the title holds its id as text (1001) and the controls hold
        ' theirs in Tag.
        Me.Text = FrmChangePwd.frmChangePwd_Text
        Me.lblNewPwd.Tag = FrmChangePwd.lblNewPwd_Text
        Me.lblConfirmPwd.Tag = FrmChangePwd.lblConfirmPwd_Text
        Me.cmdOK.Tag = FrmChangePwd.cmdOK_Text
        Me.cmdCancel.Tag = FrmChangePwd.cmdCancel_Text
    End Sub

    Private Sub Update_frm_ChangePwdLanguage(ByVal Language As String)
        Dim objRM As System.Resources.ResourceManager
        Dim objCulture As System.Globalization.CultureInfo

        currLanguage = Language

        Dim objIniFile As New cls_IniFile(Application.StartupPath & "\Data\Login.ini")
        objIniFile.WriteItem("KcMP_Language", "Language", currLanguage)
        Set_frm_ChangePwdLanguageNumb()
        objIniFile.FlushIniFile()
        ' The language is read back from the file, so later steps use what was actually stored.
        currLanguage = objIniFile.GetString("KcMP_Language", "Language", "No Data Exist!")

        SetLanguage(Me, currLanguage)

        objRM = System.Resources.ResourceManager.CreateFileBasedResourceManager("MyResource", Application.StartupPath & "\Language", Nothing)

        objCulture = New System.Globalization.CultureInfo(Language)

        Me.Text = objRM.GetString(Me.Text, objCulture)
        objRM.ReleaseAllResources()
    End Sub


    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' An empty string tells the caller the change was cancelled.
        currChangePwd = ""
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Only the confirm box is length-checked. With new "abc" and confirm "abcdef" this check
        ' passes and the mismatch branch below rejects it, so an accepted password always has at
        ' least six characters.
        If Len(txtConfirmPwd.Text) < 6 Then
            MsgBox("Password can not less than 6 character")
            txtNewPwd.Focus()
        Else
            If txtConfirmPwd.Text = txtNewPwd.Text Then
                currChangePwd = txtConfirmPwd.Text
                Me.Close()
            Else
                ' The dialog stays open and currChangePwd keeps its previous value.
                MsgBox("Confirm Password doesn't match New Password, Please try again!")
            End If
        End If
    End Sub

    Private Sub frm_ChangePwd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Set_frm_ChangeLanguage(currLanguage)
    End Sub
End Class
