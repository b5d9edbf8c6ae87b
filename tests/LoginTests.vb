''' <summary>
''' Drives frm_Login through logging in, adding and deleting users, changing passwords, switching
''' language and opening About. The tests check the message-box texts collected by Run, the shared
''' iRunning and iState values, and the contents of Login.ini. Reset prepares the named users and
''' their passwords before each test, and onDialog is given each dialog the action opens.
''' </summary>
Public Class LoginTests
    Private Function Login(ByVal user As String, ByVal password As String) As frm_Login
        Dim form = Shown(New frm_Login())
        form.cboUserName.SelectedItem = user
        form.txtUserPwd.Text = password
        Return form
    End Function

    ''' <summary>
    ''' Reads the Password key from the user's section and returns "" when it is absent, which is
    ''' how the tests see that a user was deleted.
    ''' </summary>
    Private Function StoredPassword(ByVal user As String) As String
        Return New cls_IniFile(DataFile("Login.ini")).GetString(user, "Password", "")
    End Function

    <Fact>
    Public Sub TheRightPasswordOpensTheMenuAndAWrongOneIsRefused()
        Reset("alice", "secret1")
        iRunning = False
        Dim form = Login("alice", "wrong12")
        ' A wrong password only shows the message; iRunning stays False, so the menu was not
        ' started.
        Assert.Equal({"Password Invalid"}, Run(Sub() form.cmdOK.PerformClick()))
        Assert.False(iRunning)
        form.txtUserPwd.Text = "secret1"
        form.cmdOK.PerformClick()
        Assert.True(iRunning)
        Assert.Equal("frm_Menu", iState)
        Assert.False(form.Visible)
    End Sub

    <Fact>
    Public Sub NewUserGetsAnEncryptedPasswordAndOwnDatabase()
        Reset("alice", "secret1")
        Dim form = Shown(New frm_Login())
        ' The first click only switches the button into add mode, which the &Add User caption
        ' shows. The next click does the adding and switches it back.
        form.cmdNewUser.PerformClick()
        Assert.Equal("&Add User", form.cmdNewUser.Text)
        form.cboUserName.Text = "bob"
        form.txtUserPwd.Text = "abc"
        ' "abc" has three characters, below the minimum of six, so it is refused.
        Assert.Equal({"Password can not less than 6 character"}, Run(Sub() form.cmdNewUser.PerformClick()))
        form.txtUserPwd.Text = "bobpass"
        form.cmdNewUser.PerformClick()
        Assert.Equal("&New User", form.cmdNewUser.Text)
        ' The stored value differs from the typed one, yet Decryption gives it back. The new user
        ' also gets a database whose PasswordKeeper table is empty.
        Assert.NotEqual("bobpass", StoredPassword("bob"))
        Assert.Equal("bobpass", Decryption(StoredPassword("bob")))
        ReadData(DataFile("bob.mdb"), "SELECT * FROM PasswordKeeper")
        Assert.False(Rd.Read())
        CloseDatabase()

        form.cmdNewUser.PerformClick()
        form.cboUserName.Text = "alice"
        form.txtUserPwd.Text = "another1"
        ' An existing name is refused, and alice's stored password is left as it was.
        Assert.Equal({"User Name has been using, try another one!"}, Run(Sub() form.cmdNewUser.PerformClick()))
        Assert.Equal("secret1", Decryption(StoredPassword("alice")))
        form.cboUserName.Text = ""
        Assert.Equal({"Please enter the user name"}, Run(Sub() form.cmdNewUser.PerformClick()))
        form.Close()
    End Sub

    <Fact>
    Public Sub DeleteUserTakesTheRightPassword()
        Reset("alice", "secret1", "bob", "bobpass", "carol", "carolpw")
        Dim form = Login("bob", "wrongpw")
        ' The Yes answer comes before the password check, so both messages appear, and bob keeps
        ' his entry.
        Assert.Equal({"Are you sure delete?", "Password Invaild"}, Run(Sub() form.cmdDeleteUser.PerformClick(), MsgBoxResult.Yes))
        Assert.NotEqual("", StoredPassword("bob"))
        ' A name typed over the selected one: the user whose password was given goes, database and all.
        form.cboUserName.Text = "zed"
        form.txtUserPwd.Text = "bobpass"
        Assert.Equal({"Are you sure delete?"}, Run(Sub() form.cmdDeleteUser.PerformClick(), MsgBoxResult.Yes))
        Assert.Equal("", StoredPassword("bob"))
        Assert.False(File.Exists(DataFile("bob.mdb")))
        ' The combo box keeps the remaining users in their order.
        Assert.Equal({"alice", "carol"}, form.cboUserName.Items.Cast(Of String))
        Assert.Equal("secret1", Decryption(StoredPassword("alice")))
        iRunning = False
        ' With bob deleted, his password is refused both by OK and by Change Password, and the
        ' menu never starts.
        Assert.Equal({"Password Invalid"}, Run(Sub() form.cmdOK.PerformClick()))
        Assert.Equal({"Password Invalid"}, Run(Sub() form.cmdChangePwd.PerformClick()))
        Assert.False(iRunning)
        form.Close()
    End Sub

    <Fact>
    Public Sub ChangedPasswordReplacesTheOldOne()
        Reset("alice", "secret1")
        Dim form = Login("alice", "secret1")
        ' Cancel leaves the stored password unchanged.
        Run(Sub() form.cmdChangePwd.PerformClick(), onDialog:=Sub(f) DirectCast(f, frm_ChangePwd).cmdCancel.PerformClick())
        Assert.Equal("secret1", Decryption(StoredPassword("alice")))

        Dim bottom, height As Integer
        Dim messages = Run(Sub() form.cmdChangePwd.PerformClick(), onDialog:=
            Sub(f)
                Dim change = DirectCast(f, frm_ChangePwd)
                ' These two values let the check below confirm that the Cancel button lies inside
                ' the dialog's client area.
                bottom = change.cmdCancel.Bottom
                height = change.ClientSize.Height
                ' Three tries in one dialog: too short, then mismatched, then matching. Only the
                ' last try closes the dialog, and only the first two raise messages.
                change.txtNewPwd.Text = "abc"
                change.txtConfirmPwd.Text = "abc"
                change.cmdOK.PerformClick()
                change.txtNewPwd.Text = "newpass1"
                change.txtConfirmPwd.Text = "newpass2"
                change.cmdOK.PerformClick()
                change.txtConfirmPwd.Text = "newpass1"
                change.cmdOK.PerformClick()
            End Sub)
        Assert.InRange(bottom, 1, height)
        Assert.Equal({"Password can not less than 6 character", "Confirm Password doesn't match New Password, Please try again!"}, messages)
        Assert.Equal("newpass1", Decryption(StoredPassword("alice")))

        ' After the change, the old password is refused and the new one logs in and hides the
        ' login form.
        form.txtUserPwd.Text = "secret1"
        Assert.Equal({"Password Invalid"}, Run(Sub() form.cmdOK.PerformClick()))
        form.txtUserPwd.Text = "newpass1"
        form.cmdOK.PerformClick()
        Assert.False(form.Visible)
    End Sub

    <Fact>
    Public Sub LanguageChangesTheCaptionsAndIsKeptForTheOtherWindows()
        Reset("alice", "secret1")
        Dim form = Shown(New frm_Login())
        ' Choosing Traditional Chinese translates the login captions and stores zh-CHT under
        ' KcMP_Language.
        form.mnuLanguageTC.PerformClick()
        Assert.Equal("登入", form.Text)
        Assert.Equal("使用者名稱:", form.lblUserName.Text)
        Assert.Equal("語言", form.mnuLanguage.Text)
        Assert.Equal("zh-CHT", New cls_IniFile(DataFile("Login.ini")).GetString("KcMP_Language", "Language", ""))
        form.Close()

        ' A window opened afterwards picks up the stored language.
        Dim keeper = Shown(New frm_PK())
        Assert.Equal("密碼管理員", keeper.Text)
        keeper.Close()
        ' Login.ini keeps exactly two sections, the language one and alice's.
        Assert.Equal({"[KcMP_Language]", "[alice]"}, File.ReadAllLines(DataFile("Login.ini")).Where(Function(l) l.StartsWith("[")))
    End Sub

    <Fact>
    Public Sub AboutShowsItsVersionAndOkClosesIt()
        Reset()
        Dim form = Shown(New frm_Login())
        Dim caption As String = Nothing
        ' The caption must keep the "About " start and end with the version suffix, which is
        ' appended after translation.
        Run(Sub() form.mnuHelpAbout.PerformClick(), onDialog:=
            Sub(f)
                caption = f.Text
                DirectCast(f, frm_About).cmdOK.PerformClick()
            End Sub)
        Assert.StartsWith("About ", caption)
        Assert.EndsWith(" v1.1 Build #01", caption)
        form.Close()
    End Sub
End Class
