''' <summary>
''' Lets a user pick or create an account, check its password, delete it or change it, and choose
''' the interface language, with accounts and the language stored in Data\Login.ini. On load the
''' saved language is applied, and every section header of that file except [KcMP_Language] is added
''' to cboUserName. Choosing a name loads that user's stored encrypted password into currUserPwd and
''' currUserName. The delete, change and OK handlers compare the typed password against the
''' decrypted value. cmdNewUser works in two clicks by switching its Tag between the new and add
''' codes, and Set_ButtonEnable keeps it opposite to the other three buttons.
''' </summary>
Public Class frm_Login
#Region "Language Number Declaration"
    ''' <summary>
    ''' Codes that controls carry in Text or Tag, and the same numbers serve as keys in the
    ''' MyResource files. They are grouped by kind: 1000 for the form, 2000s for labels, 3000s for
    ''' buttons and 4000s for menus.
    ''' </summary>
    Private Enum frm_LoginNumber
        frmLogin_Text = 1000
        lblUserName_Text = 2000
        lblUserPwd_Text = 2001
        cmdNewUser_Text = 3000
        cmdAddUser_Text = 3001
        cmdDeleteUser_Text = 3002
        cmdChangePwd_Text = 3003
        cmdOK_Text = 3004
        mnuLanguage_Text = 4000
        mnuLanguageEng_Text = 4001
        mnuLanguageTC_Text = 4002
        mnuLanguageSC_Text = 4003
        mnuHelp_Text = 4013
        mnuHelpAbout_Text = 4014
    End Enum
#End Region
#Region "Language Setting"
    ''' <summary>
    ''' Does nothing when Language already equals currLanguage; otherwise the form is hidden while
    ''' its texts are replaced.
    ''' </summary>
    Private Sub Set_frm_LoginLanguage(ByVal Language As String)
        If currLanguage = Language Then
            Exit Sub
        Else
            Me.Visible = False
            Update_frm_LoginLanguage(Language)
            Me.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Each code is stored as text, e.g. Me.Text becomes "1000", so the lookups in
    ''' Update_frm_LoginLanguage have a key; labels and buttons keep the code in Tag, while menus
    ''' and the form keep it in Text.
    ''' </summary>
    Private Sub Set_frm_LoginLanguageNumb()
        Me.Text = frm_LoginNumber.frmLogin_Text
        lblUserName.Tag = frm_LoginNumber.lblUserName_Text
        lblUserPwd.Tag = frm_LoginNumber.lblUserPwd_Text
        cmdNewUser.Tag = frm_LoginNumber.cmdNewUser_Text
        cmdDeleteUser.Tag = frm_LoginNumber.cmdDeleteUser_Text
        cmdChangePwd.Tag = frm_LoginNumber.cmdChangePwd_Text
        cmdOK.Tag = frm_LoginNumber.cmdOK_Text
        mnuLanguage.Text = frm_LoginNumber.mnuLanguage_Text
        mnuLanguageEng.Text = frm_LoginNumber.mnuLanguageEng_Text
        mnuLanguageTC.Text = frm_LoginNumber.mnuLanguageTC_Text
        mnuLanguageSC.Text = frm_LoginNumber.mnuLanguageSC_Text
        mnuHelp.Text = frm_LoginNumber.mnuHelp_Text
        mnuHelpAbout.Text = frm_LoginNumber.mnuHelpAbout_Text
    End Sub
    Private Sub Update_frm_LoginLanguage(ByVal Language As String)
        ' Saves the choice under [KcMP_Language] so the next start uses it, then reads
        ' currLanguage back from the flushed file.
        currLanguage = Language
        Dim KcIniFileX As New cls_IniFile(Application.StartupPath & "\Data\Login.ini")
        KcIniFileX.WriteItem("KcMP_Language", "Language", currLanguage)
        Call Set_frm_LoginLanguageNumb()
        KcIniFileX.FlushIniFile()
        currLanguage = KcIniFileX.GetString("KcMP_Language", "Language", "No Data Exist!")
        ' The form and GroupBox1 are passed to SetLanguage, while the caption and menu items are
        ' translated directly below.
        Call SetLanguage(Me, currLanguage)
        Call SetLanguage(GroupBox1, currLanguage)
        ' Reads MyResource.<culture>.resources from the Language folder, the same file Load checks
        ' for; e.g. mnuHelp.Text "4013" is replaced by the string stored under 4013 for the chosen
        ' culture.
        Dim rsm As System.Resources.ResourceManager = System.Resources.ResourceManager.CreateFileBasedResourceManager("MyResource", Application.StartupPath & "\Language", Nothing)
        Dim ci As System.Globalization.CultureInfo = New System.Globalization.CultureInfo(Language)
        Me.Text = rsm.GetString(Me.Text, ci)
        mnuLanguage.Text = rsm.GetString(mnuLanguage.Text, ci)
        mnuLanguageEng.Text = rsm.GetString(mnuLanguageEng.Text, ci)
        mnuLanguageTC.Text = rsm.GetString(mnuLanguageTC.Text, ci)
        mnuLanguageSC.Text = rsm.GetString(mnuLanguageSC.Text, ci)
        mnuHelp.Text = rsm.GetString(mnuHelp.Text, ci)
        mnuHelpAbout.Text = rsm.GetString(mnuHelpAbout.Text, ci)
        ' A new manager is created on every language change, so this one's files are released
        ' here.
        rsm.ReleaseAllResources()
    End Sub
#End Region
#Region "Menu Programme"
    Private Sub mnuLanguageEng_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLanguageEng.Click
        ' The culture name also becomes the resource file suffix, e.g. MyResource.en.resources.
        Call Set_frm_LoginLanguage("en")
    End Sub
    Private Sub mnuLanguageTC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLanguageTC.Click
        ' Needs MyResource.zh-CHT.resources in the Language folder.
        Call Set_frm_LoginLanguage("zh-CHT")
    End Sub
    Private Sub mnuLanguageSC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLanguageSC.Click
        ' Needs MyResource.zh-CHS.resources in the Language folder.
        Call Set_frm_LoginLanguage("zh-CHS")
    End Sub
#End Region
#Region "Login Program"
    ''' <summary>
    ''' True is new-user mode, where only cmdNewUser is usable; False enables delete, change
    ''' password and OK for an existing user and disables cmdNewUser.
    ''' </summary>
    Private Sub Set_ButtonEnable(ByVal TrueFalse As Boolean)
        cmdNewUser.Enabled = TrueFalse
        cmdDeleteUser.Enabled = Not TrueFalse
        cmdChangePwd.Enabled = Not TrueFalse
        cmdOK.Enabled = Not TrueFalse
    End Sub
    Private Sub frm_Login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim LanguagePath As String
            Dim KcIniFileX As New cls_IniFile(Application.StartupPath & "\Data\Login.ini")
            KcIniFileX.FlushIniFile()
            ' Falls back to "en" when no language has been saved.
            Dim KcLanguage As String = KcIniFileX.GetString("KcMP_Language", "Language", "en")
            LanguagePath = Application.StartupPath & "\Language\"
            ' End stops the application at once rather than continuing without the resource file.
            If (System.IO.File.Exists(LanguagePath & "MyResource." & KcLanguage & ".resources") = False) Then
                MsgBox("Missing Language file {MyResource." & KcLanguage & ".resources}", MsgBoxStyle.Exclamation, "File Missing")
                End
            End If
            Call Set_frm_LoginLanguage(KcLanguage)

            Dim iFile As System.IO.StreamReader = New System.IO.StreamReader(Application.StartupPath & "\Data\Login.ini")
            Dim Line As String
            ' A line starting with "[" is a section header, and each section other than the
            ' language one names a user; e.g. "[alice]" has length 7, so Mid(Line, 2, 5) gives
            ' "alice".
            Do
                Line = iFile.ReadLine()
                If (Mid(Line, 1, 1) = "[" And Line <> "[KcMP_Language]") Then
                    cboUserName.Items.Add(Mid(Line, 2, Len(Line) - 2))
                End If
            Loop Until iFile.Peek = -1
            iFile.Close()
        Catch ex As Exception
            ' Error in Open
            MsgBox(ex.Message)
        End Try

        ' With no name chosen at start, only New User is offered.
        If cboUserName.Text = "" Then Call Set_ButtonEnable(True)
    End Sub
    Private Sub cmdNewUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewUser.Click
        Try
            Dim ItemIndex As Short
            ' Either click puts the form in new-user mode first.
            Call Set_ButtonEnable(True)
            ' The first click only switches the button to its add caption; a second click, with
            ' the add code in Tag, validates the entries and creates the user.
            If cmdNewUser.Tag = frm_LoginNumber.cmdNewUser_Text Then
                cmdNewUser.Tag = frm_LoginNumber.cmdAddUser_Text
                Call SetLanguageSingle(Me, cmdNewUser, currLanguage)
            Else
                If cboUserName.Text = "" Then
                    MsgBox("Please enter the user name")
                    cboUserName.Focus()
                    Exit Sub
                End If
                If txtUserPwd.Text = "" Then
                    MsgBox("Please enter the user password")
                    txtUserPwd.Focus()
                    Exit Sub
                End If
                ' The minimum length is six characters: "abcde" is refused and "abcdef" is
                ' accepted.
                If Len(txtUserPwd.Text) < 6 Then
                    MsgBox("Password can not less than 6 character")
                    txtUserPwd.Focus()
                    ' Home followed by Shift+End selects the whole entry so it can be retyped.
                    SendKeys.Send("{Home}+{End}")
                    Exit Sub
                End If
                ' Rejects a name equal to any already in the list.
                For ItemIndex = 0 To cboUserName.Items.Count - 1
                    If cboUserName.Text = cboUserName.Items(ItemIndex) Then
                        MsgBox("User Name has been using, try another one!")
                        cboUserName.Focus()
                        SendKeys.Send("{Home}+{End}")
                        Exit Sub
                    End If
                Next
                Dim KcIniFileX As New cls_IniFile(Application.StartupPath & "\Data\Login.ini")
                KcIniFileX.FlushIniFile()

                cboUserName.Items.Add(cboUserName.Text)
                ' Only the output of Encryption is written to the file.
                Dim EncryptPwd As String = Encryption(txtUserPwd.Text)
                KcIniFileX.WriteItem(cboUserName.Text, "Password", EncryptPwd)
                cmdNewUser.Enabled = False
                ' Each user gets a separate database, copied from the NewUser.kcx template and
                ' named after the user.
                FileCopy(Application.StartupPath & "\NewUser.kcx", Application.StartupPath & "\Data\" & cboUserName.Text & ".mdb")
                ' Returns the button to its first-click code and caption, ready for the next user.
                cmdNewUser.Tag = frm_LoginNumber.cmdNewUser_Text
                Call SetLanguageSingle(Me, cmdNewUser, currLanguage)
                Call Set_ButtonEnable(True)
            End If
            ' Both fields and the current user are cleared after either click, so no account stays
            ' selected.
            cboUserName.Text = ""
            txtUserPwd.Text = ""
            currUserName = ""
            currUserPwd = ""
            cboUserName.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub cmdDeleteUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteUser.Click
        Try
            ' Stops on No before any other check is made.
            If MsgBox("Are you sure delete?", MsgBoxStyle.YesNo, "Confirm") = MsgBoxResult.No Then Exit Sub
            ' Deletion requires the typed password to be non-empty and to match the decrypted
            ' stored password.
            If txtUserPwd.Text = Decryption(currUserPwd) And txtUserPwd.Text <> "" Then
                Dim KcIniFileX As New cls_IniFile(Application.StartupPath & "\Data\Login.ini")
                KcIniFileX.FlushIniFile()
                ' Removes the user's section, database file and list entry together, so the three
                ' stay in step.
                KcIniFileX.DeleteSection(currUserName)
                Kill(Application.StartupPath & "\Data\" & currUserName & ".mdb")
                cboUserName.Items.Remove(currUserName)
                cboUserName.Text = ""
                txtUserPwd.Text = ""
                currUserName = ""
                currUserPwd = ""
                Call Set_ButtonEnable(False)
            Else
                MsgBox("Password Invaild")
                txtUserPwd.Focus()
                SendKeys.Send("{Home}+{End}")
            End If
            ' When the last user has been removed, only New User stays enabled.
            If cboUserName.Items.Count <= 0 Then
                Call Set_ButtonEnable(True)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub cboUserName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUserName.SelectedIndexChanged
        ' While a new name is being entered, selecting in the box must not load an existing
        ' account.
        If cmdNewUser.Tag = frm_LoginNumber.cmdAddUser_Text Then Exit Sub
        Dim KcIniFileX As New cls_IniFile(Application.StartupPath & "\Data\Login.ini")
        KcIniFileX.FlushIniFile()
        currUserName = cboUserName.Text
        ' currUserPwd keeps the stored encrypted form; each check decrypts it when comparing.
        currUserPwd = KcIniFileX.GetString(cboUserName.Text, "Password", "No Data Exist!")
        If cboUserName.Text <> "" Then Call Set_ButtonEnable(False)
    End Sub
    Private Sub cboUserName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUserName.TextChanged
        ' Clearing the name box returns the form to new-user mode.
        If cboUserName.Text = "" Then Call Set_ButtonEnable(True)
    End Sub
    Private Sub cboUserName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUserName.Leave
        Dim ItemIndex As Short
        ' A typed name that matches a list item is selected, which raises SelectedIndexChanged and
        ' loads that user's password.
        For ItemIndex = 0 To cboUserName.Items.Count - 1
            If cboUserName.Text = cboUserName.Items(ItemIndex) Then
                cboUserName.SelectedIndex = ItemIndex
                currUserName = cboUserName.Text
                Call Set_ButtonEnable(False)
                Exit For
            End If
        Next
    End Sub
    Private Sub cmdChangePwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangePwd.Click
        ' An empty currUserPwd means no user is loaded, so the check fails.
        If currUserPwd <> "" AndAlso txtUserPwd.Text = Decryption(currUserPwd) Then
            Dim fChangePwd As New frm_ChangePwd()
            Call SetLanguage(fChangePwd, currLanguage)
            fChangePwd.ShowDialog()
            ' currChangePwd is read once the dialog has closed; an empty value means no change.
            If currChangePwd <> "" Then
                currChangePwd = Encryption(currChangePwd)
                Dim KcIniFileX As New cls_IniFile(Application.StartupPath & "\Data\Login.ini")
                KcIniFileX.FlushIniFile()
                KcIniFileX.WriteItem(currUserName, "Password", currChangePwd)
                ' The new encrypted value replaces currUserPwd so later checks on this form use
                ' it.
                currUserPwd = currChangePwd
                currChangePwd = ""
                txtUserPwd.Text = ""
            End If
        Else
            MsgBox("Password Invalid")
        End If
        txtUserPwd.Focus()
    End Sub
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If currUserPwd <> "" AndAlso txtUserPwd.Text = Decryption(currUserPwd) Then
            ' On success the form closes, leaving iState as "frm_Menu" and iRunning True.
            iState = "frm_Menu"
            iRunning = True
            Me.Close()
        Else
            MsgBox("Password Invalid")
            txtUserPwd.Focus()
            SendKeys.Send("{Home}+{End}")
        End If
    End Sub
    Private Sub txtUserPwd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUserPwd.KeyPress
        ' Enter acts as OK only when both fields are filled and OK is enabled; setting Handled
        ' stops the key going further.
        If e.KeyChar = Chr(Keys.Enter) And cboUserName.Text <> "" And txtUserPwd.Text <> "" And cmdOK.Enabled Then
            e.Handled = True
            cmdOK_Click(cmdOK, New System.EventArgs)
        End If
    End Sub
#End Region
#Region "Help About"
    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        ' Opened modally, so the login form waits until it closes.
        Dim fAbout As New frm_About()
        fAbout.ShowDialog()
    End Sub
#End Region

End Class
