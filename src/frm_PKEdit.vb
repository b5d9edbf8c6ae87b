Partial Public Class frm_PKEdit

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Set True once the record is loaded and after each successful save, and set False by Modified
    ''' whenever any field's text changes.
    ''' </summary>
    Dim Saved As Boolean
    ''' <summary>
    ''' Numeric keys that Set_frm_PKEditLanguageNumb writes into the form's Text and into control
    ''' Text or Tag values before SetLanguage runs.
    ''' </summary>
    Private Enum ResStrName_frm_PKEdit
        frmPKEdit_Text = 1004
        lblGroupName_Text = 2008
        lblTitle_Text = 2009
        lblUserName_Text = 2000
        lblUserPwd_Text = 2001
        lblLink_Text = 2010
        lblMemo_Text = 2011
        cmdSave_Text = 3009
        cmdCancel_Text = 3005
    End Enum
    ''' <summary>
    ''' Fields are checked in order: group, title, user name, password, link. Only the first empty
    ''' one gets a message and the focus, so an empty title and user name show message 5001 only.
    ''' The memo may be empty. When a check fails there is no Return, so the function yields the
    ''' default False.
    ''' </summary>
    Private Function CheckValidData() As Boolean
        If cboGroupName.Text = "" Then
            MsgBox(GetSingleString(Me, "5000", currLanguage))
            cboGroupName.Focus()
        ElseIf txtTitle.Text = "" Then
            MsgBox(GetSingleString(Me, "5001", currLanguage))
            txtTitle.Focus()
        ElseIf txtUserName.Text = "" Then
            MsgBox(GetSingleString(Me, "5002", currLanguage))
            txtUserName.Focus()
        ElseIf txtUserPwd.Text = "" Then
            MsgBox(GetSingleString(Me, "5003", currLanguage))
            txtUserPwd.Focus()
        ElseIf txtLink.Text = "" Then
            MsgBox(GetSingleString(Me, "5004", currLanguage))
            txtLink.Focus()
        Else : Return True
        End If
    End Function
    ''' <summary>
    ''' Called from the TextChanged handler of every editable field, the memo included, so any edit
    ''' re-enables Save.
    ''' </summary>
    Private Sub Modified()
        Saved = False
        cmdSave.Enabled = True
    End Sub

#Region "Set Language"
    Private Sub Set_frm_PKEditLanguage(ByVal Language As String)
        ' For "en" the designer text stays as it is and nothing is written to Login.ini.
        If Language = "en" Then Exit Sub
        ' The form stays hidden while its captions are swapped, then is shown again.
        Me.Visible = False
        Call Update_frm_PKEditLanguage(Language)
        Me.Visible = True
    End Sub
    Private Sub Set_frm_PKEditLanguageNumb()
        Me.Text = ResStrName_frm_PKEdit.frmPKEdit_Text
        Me.lblGroupName.Text = ResStrName_frm_PKEdit.lblGroupName_Text
        Me.lblTitle.Tag = ResStrName_frm_PKEdit.lblTitle_Text
        Me.lblUserName.Tag = ResStrName_frm_PKEdit.lblUserName_Text
        Me.lblUserPwd.Tag = ResStrName_frm_PKEdit.lblUserPwd_Text
        Me.lblLink.Tag = ResStrName_frm_PKEdit.lblLink_Text
        Me.lblMemo.Tag = ResStrName_frm_PKEdit.lblMemo_Text
        '-- frm_PKEdit's Control --
        Me.cmdSave.Tag = ResStrName_frm_PKEdit.cmdSave_Text
        Me.cmdCancel.Tag = ResStrName_frm_PKEdit.cmdCancel_Text
        '-- End of frm_PKEdit's Control --
    End Sub
    Private Sub Update_frm_PKEditLanguage(ByVal Language As String)
        ' Puts the requested language in Login.ini, flushes it and reads it back, so currLanguage
        ' ends up as the stored value, or "No Data Exist!" when the key is absent. The resource
        ' lookup below uses the Language argument, not the value read back.
        currLanguage = Language
        Dim ini As New cls_IniFile(Application.StartupPath & "\Data\Login.ini")
        Dim myResourceManager As Resources.ResourceManager
        Dim cinfo As System.Globalization.CultureInfo
        ini.WriteItem("KcMP_Language", "Language", currLanguage)
        Set_frm_PKEditLanguageNumb()
        ini.FlushIniFile()
        currLanguage = ini.GetString("KcMP_Language", "Language", "No Data Exist!")
        SetLanguage(Me, currLanguage)
        myResourceManager = Resources.ResourceManager.CreateFileBasedResourceManager("MyResource", Application.StartupPath & "\Language", Nothing)
        cinfo = New System.Globalization.CultureInfo(Language)
        ' Uses the form's current Text as the key into the MyResource files under the Language
        ' folder, for the culture named by Language.
        Me.Text = myResourceManager.GetString(Me.Text, cinfo)
        myResourceManager.ReleaseAllResources()
    End Sub
#End Region

    Private Sub frm_PKEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Set_frm_PKEditLanguage(currLanguage)
        ' From this point an error in a statement is skipped and the next statement runs. So if no
        ' row matches, the text boxes keep their earlier contents.
        On Error Resume Next
        '- Fill ComboBox with data -
        Call ReadData(Application.StartupPath & "\Data\" & currUserName & ".mdb", "SELECT GroupName FROM PasswordKeeper Group BY GroupName")
        Do While Rd.Read
            cboGroupName.Items.Add(Rd.Item("GroupName"))
        Loop
        Call CloseDatabase()
        '- For Edit Data -
        Call ReadData(Application.StartupPath & "\Data\" & currUserName & ".mdb", "SELECT * FROM PasswordKeeper WHERE GroupName = ? AND Title = ?", currEditGroup, currEditRecord)
        ' Only the first row matching the group and title pair is read.
        Rd.Read()
        cboGroupName.Text = Rd.Item("GroupName")
        txtTitle.Text = Rd.Item("Title")
        txtUserName.Text = Rd.Item("UserName")
        txtUserPwd.Text = Rd.Item("Password")
        txtLink.Text = Rd.Item("Link")
        txtMemo.Text = Rd.Item("Memo")
        Call CloseDatabase()
        ' Filling the controls above fired every TextChanged handler. Resetting the flag here
        ' makes the freshly loaded record count as unchanged, with Save disabled.
        Saved = True
        cmdSave.Enabled = False
    End Sub

    Private Sub frm_PKEdit_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Clears the edited title when the form closes, whether the record was saved or cancelled.
        currEditRecord = ""
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim strSQL As String

        ' The UPDATE is never built while a required field is empty.
        If Not CheckValidData() Then Exit Sub
        Try
            ' Each value has its apostrophes doubled, so O'Neil is stored from 'O''Neil'. The
            ' password alone is not trimmed, so its leading and trailing spaces are kept. The
            ' WHERE clause uses the group and title as they were before this edit, passed as
            ' parameters.
            strSQL = "UPDATE PasswordKeeper SET " & _
                                "[GroupName] = '" & Replace(Trim(cboGroupName.Text), "'", "''") & "', " & _
                                "Title = '" & Replace(Trim(txtTitle.Text), "'", "''") & "', " & _
                                "[UserName] = '" & Replace(Trim(txtUserName.Text), "'", "''") & "', " & _
                                "[Password] = '" & Replace(txtUserPwd.Text, "'", "''") & "', " & _
                                "[Link] = '" & Replace(Trim(txtLink.Text), "'", "''") & "', " & _
                                "[Memo] = '" & Replace(Trim(txtMemo.Text), "'", "''") & "'" & _
                                " WHERE GroupName = ? AND Title = ?"
            RunSQL(Application.StartupPath & "\Data\" & currUserName & ".mdb", strSQL, currEditGroup, currEditRecord)
            ' A further Save finds the row under what was just stored.
            currEditGroup = Trim(cboGroupName.Text)
            currEditRecord = Trim(txtTitle.Text)
            Saved = True
            ' Sets the shared refresh flag after a successful update.
            frm_PK_Refresh = True
            cmdSave.Enabled = False
        Catch ex As Exception
            ' If the update fails, the message is shown and the focus moves to the title. The edit
            ' keys and Save state stay as they were, so the user can correct the data and save
            ' again.
            MsgBox(ex.Message)
            txtTitle.Focus()
            Exit Sub
        End Try

        cboGroupName.Focus()
        frm_PK_Refresh = True
        ' Reached only after a successful update.
        Call CloseDatabase()
    End Sub

    Private Sub cboGroupName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGroupName.TextChanged
        Call Modified()
    End Sub

    Private Sub txtTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTitle.TextChanged
        Call Modified()
    End Sub

    Private Sub txtUserName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserName.TextChanged
        Call Modified()
    End Sub

    Private Sub txtUserPwd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserPwd.TextChanged
        Call Modified()
    End Sub

    Private Sub txtLink_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLink.TextChanged
        Call Modified()
    End Sub

    Private Sub txtMemo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMemo.TextChanged
        Call Modified()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Unsaved edits are dropped without a prompt. Closing the form also runs
        ' frm_PKEdit_Closed.
        Me.Close()
    End Sub
End Class
