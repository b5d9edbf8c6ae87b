' Shows one user's stored login records in a tree grouped by group name, read from a database file
' named after currUserName, and displays the selected record's title, user name, password, link
' and memo. On load it applies the saved language and then builds the tree. Selecting a child node
' loads that record and sets currEditGroup, which Delete and Edit rely on. New and Edit open
' dialogs and then call the Activated handler, which rebuilds the tree only if frm_PK_Refresh is
' True by then. While the hotkey timer is enabled, F7 and F8 type the user name or password
' through SendKeys and F9 opens the link.
Imports System.Globalization
Imports System.Resources

Public Class frm_PK

    ''' <summary>
    ''' Prefix put in front of every group node's text, so a node whose first character is this
    ''' space is treated as a group, and Mid(text, 2) gives back the plain group name.
    ''' </summary>
    Private Const strGN_TEXT = " "   ' GroupName
    ''' <summary>
    ''' A nonzero result is read as "key pressed".
    ''' </summary>
    Private Declare Function GetAsyncKeyState Lib "user32" (ByVal vKey As Integer) As Integer
#Region " Constant "
    ''' <summary>
    ''' These numbers are resource keys. The form and menu Texts are set to them so that
    ''' rm.GetString can look them up by the current Text. Group boxes and labels carry them in Tag
    ''' instead.
    ''' </summary>
    Private Enum enumLanguageNumb     ' ActiveForm Text and Ctrl /Menu
        frmPK_Text = 1003
        mnuiFile_Text = 4004
        mnuiNew_Text = 4005
        mnuiEdit_Text = 4007
        mnuiDelete_Text = 4008
        GroupBox1_Text = 2004
        GroupBox2_Text = 2005
        GroupBox3_Text = 2006
        GroupBox4_Text = 2007
        lblUserName_Text = 2000
        lblUserPwd_Text = 2001
    End Enum
#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#Region " Procedure "
    Private Sub Set_frm_PKLanguage(ByVal Language As String)

        ' Check if current Language is the same with Desired Language
        If Language = "en" Then
            Exit Sub
        Else
            Me.Visible = False
        End If

        ' Update Language Database Setting(Value and Tag)
        Update_frm_PKLanguage(Language)

        Me.Visible = True

    End Sub

    Private Sub Set_frm_PKLanguageNumb()

        Me.Text = enumLanguageNumb.frmPK_Text            ' form's text
        mnuiNew.Text = enumLanguageNumb.mnuiNew_Text
        mnuiEdit.Text = enumLanguageNumb.mnuiEdit_Text
        mnuiDelete.Text = enumLanguageNumb.mnuiDelete_Text

        GroupBox1.Tag = enumLanguageNumb.GroupBox1_Text
        GroupBox2.Tag = enumLanguageNumb.GroupBox2_Text
        GroupBox3.Tag = enumLanguageNumb.GroupBox3_Text
        GroupBox4.Tag = enumLanguageNumb.GroupBox4_Text
        lblUserName.Tag = enumLanguageNumb.lblUserName_Text
        lblUserPwd.Tag = enumLanguageNumb.lblUserPwd_Text

    End Sub

    Private Sub Update_frm_PKLanguage(ByVal Language As String)
        ' Language(Index) - Database(Tag)
        ' 1. Update Language Database
        currLanguage = Language
        Dim ini As New cls_IniFile(Application.StartupPath & "\Data\Login.ini")
        ini.WriteItem("KcMP_Language", "Language", currLanguage)
        ' Must come before the GetString calls below, because each call uses the control's current
        ' Text, now the number, as its key.
        Set_frm_PKLanguageNumb()
        ini.FlushIniFile()

        ' 2. Read new Language
        currLanguage = ini.GetString("KcMP_Language", "Language", "No Data Exist!")

        ' 3. Form Language display
        SetLanguage(Me, currLanguage)       ' Form style Language display
        SetLanguage(GroupBox2, currLanguage)

        ' 4. Form in Coding Language display
        Dim rm As ResourceManager = ResourceManager.CreateFileBasedResourceManager("MyResource", Application.StartupPath & "\Language", Nothing)
        ' The culture comes from the parameter, not from the value read back from the ini file.
        Dim ci As New CultureInfo(Language)

        Me.Text = rm.GetString(Me.Text, ci)     ' 1. form text display

        mnuiNew.Text = rm.GetString(mnuiNew.Text, ci)     ' 2.1 Ctrl & Menu display text

        mnuiEdit.Text = rm.GetString(mnuiEdit.Text, ci)     ' 2.2 Ctrl & Menu display text

        mnuiDelete.Text = rm.GetString(mnuiDelete.Text, ci)     ' 2.3 Ctrl & Menu display text
        rm.ReleaseAllResources()

    End Sub

    Private Sub UpdateGroupName()
        Dim tmpGroupName As String
        Dim currGroupName As String
        Dim tmpNode As TreeNode

        On Error GoTo Line1

        ' ORDER BY GroupName keeps each group's rows together. The loop starts a new parent only
        ' when the name changes, so an unsorted group would show up as several parents.
        ReadData(Application.StartupPath & "\Data\" & currUserName & ".mdb", "SELECT * FROM PasswordKeeper ORDER BY GroupName, Title")

        trvGroupName.Nodes.Clear()  ' Clear parent node

        Do While Rd.Read
            tmpGroupName = Rd.Item("GroupName")
            ' Example: the rows (Mail, A), (Mail, B), (Web, C) give the parent " Mail" with
            ' children A and B, and the parent " Web" with child C.
            If currGroupName <> tmpGroupName Then           ' New Parent section
                tmpNode = trvGroupName.Nodes.Add(strGN_TEXT & tmpGroupName)
                tmpNode.Nodes.Add(Rd("Title"))
            Else
                tmpNode.Nodes.Add(Rd("Title"))
            End If
            currGroupName = tmpGroupName

        Loop

' Any error in the read loop jumps here, so the database is still closed.
Line1:  CloseDatabase()

        ' Cleared so that the next Activated event does not rebuild the tree again.
        frm_PK_Refresh = False

        ' If no row was read, only New stays enabled.
        If currGroupName = "" Then UpdateButton("EOF_TRUE")

    End Sub

    Private Sub UpdateButton(ByVal State As String)
        ' Any other State string leaves the three menu items as they are.
        Select Case State

            Case "EOF_TRUE"
                mnuiNew.Enabled = True
                mnuiEdit.Enabled = False
                mnuiDelete.Enabled = False

            Case "EOF_FALSE"
                mnuiNew.Enabled = True
                mnuiEdit.Enabled = True
                mnuiDelete.Enabled = True

        End Select

    End Sub

#End Region

#Region " Events "
    Private Sub frm_PK_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Set_frm_PKLanguage(currLanguage)

        UpdateGroupName()

    End Sub

    Private Sub frm_PK_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        ' Shared state that is updated as the form closes. Stopping the timer ends the F7 to F9
        ' hotkeys.
        iRunning = True
        iState = "frm_Menu"

        tmrHotkey.Enabled = False

    End Sub

    Private Sub trvGroupName_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvGroupName.AfterSelect
        ' Handles Parent's node
        On Error Resume Next

        ' A group node was selected, so Edit and Delete are disabled.
        If Mid(trvGroupName.SelectedNode.Text, 1, 1) = strGN_TEXT Then
            UpdateButton("EOF_TRUE")
            Exit Sub
        Else
            UpdateButton("EOF_FALSE")
        End If

        ' Handles Children's node
        lblTitle.Text = ""
        txtUserName.Text = ""
        txtUserPwd.Text = ""
        llbLink.Text = ""
        txtMemo.Text = ""


        Dim strTitle As String
        strTitle = trvGroupName.SelectedNode.Text

        ' The group and the title pick the row, as other groups may hold the same Title.
        currEditGroup = Mid(trvGroupName.SelectedNode.Parent.Text, 2)
        ReadData(Application.StartupPath & "\Data\" & currUserName & ".mdb", "SELECT * FROM PasswordKeeper WHERE GroupName = ? AND Title = ?", currEditGroup, strTitle)
        Rd.Read()

        lblTitle.Text = Rd("Title")
        txtUserName.Text = Rd("UserName")
        txtUserPwd.Text = Rd("Password")
        llbLink.Text = Rd("Link")
        txtMemo.Text = Rd("Memo")

        CloseDatabase()
        ' The mask toggle is only enabled once a record is shown.
        cmdMask.Enabled = True
    End Sub

    Private Sub trvGroupName_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trvGroupName.MouseUp

        If e.Button = MouseButtons.Right Then
            Dim p As Point = New Point(e.X, e.Y)
            ' The click point is relative to the tree, so the menu opens where the user clicked.
            ctmPopupMenu.Show(trvGroupName, p)
        End If

    End Sub

    Private Sub mnuiNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuiNew.Click

        ' Cleared so that the Activated call below rebuilds only if the flag is set to True again
        ' while the dialog is open.
        frm_PK_Refresh = False

        Dim fPKNew As New frm_PKNew
        fPKNew.ShowDialog()
        ' Mono raises no Activated when a dialog closes.
        frm_PK_Activated(Me, New System.EventArgs)

    End Sub

    Private Sub frm_PK_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        ' Refresh method
        If frm_PK_Refresh = True Then
            lblTitle.Text = ""
            txtUserName.Text = ""
            txtUserPwd.Text = ""
            llbLink.Text = ""
            txtMemo.Text = ""
            UpdateGroupName()
        End If

    End Sub

    Private Sub mnuiDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuiDelete.Click

        ' Nothing is deleted unless a record is on display.
        If lblTitle.Text = "" Then
            Exit Sub
        End If

        If MsgBox(GetSingleString(Me, "5007", currLanguage), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Try
                ' Only the row on display is deleted: its group and title.
                Dim strSQL As String = "DELETE * FROM PasswordKeeper WHERE GroupName = ? AND Title = ?"
                RunSQL(Application.StartupPath & "\Data\" & currUserName & ".mdb", strSQL, currEditGroup, lblTitle.Text)
                CloseDatabase()

                lblTitle.Text = ""
                txtUserName.Text = ""
                txtUserPwd.Text = ""
                llbLink.Text = ""
                txtMemo.Text = ""

            Catch ex As Exception
                ' On failure the details and the tree are left unchanged.
                MsgBox(ex.Message)
                Exit Sub
            End Try

            UpdateGroupName()

        End If

    End Sub

    Private Sub mnuiEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuiEdit.Click

        frm_PK_Refresh = False
        ' The record is passed by its title; its group stays in currEditGroup from the last
        ' selection.
        currEditRecord = lblTitle.Text
        Dim fPKEdit As New frm_PKEdit
        fPKEdit.ShowDialog()
        frm_PK_Activated(Me, New System.EventArgs)

    End Sub

    Private Sub llbLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbLink.LinkClicked
        ' The link text is passed as the argument to a browser at a fixed path.
        Process.Start("C:\Program Files\Internet Explorer\IEXPLORE.EXE", llbLink.Text)
    End Sub

    Private Sub tmrHotkey_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrHotkey.Tick

        ' The 500 ms timer polls the keys. Only one key acts per tick, with F7 first. A key held
        ' across ticks sends again. SendKeys reads + ^ % ~ ( ) { } [ ] as key codes, not literal
        ' text; + ^ % ~ go in braces to be typed as they are (Mono's SendKeys refuses the others
        ' in braces).
        If (GetAsyncKeyState(Keys.F7) <> 0) Then
            ' For example, "p%q" is sent as "p{%}q". The keys go to whichever window has focus
            ' when the timer fires.
            SendKeys.Send(System.Text.RegularExpressions.Regex.Replace(txtUserName.Text, "[+^%~]", "{$0}"))
        ElseIf (GetAsyncKeyState(Keys.F8) <> 0) Then
            SendKeys.Send(System.Text.RegularExpressions.Regex.Replace(txtUserPwd.Text, "[+^%~]", "{$0}"))
        ElseIf (GetAsyncKeyState(Keys.F9) <> 0) Then
            Process.Start("C:\Program Files\Internet Explorer\IEXPLORE.EXE", llbLink.Text)
        End If

    End Sub

    Private Sub cmdMask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMask.Click
        ' * and no-mask control
        If cmdMask.Tag = "5011" Then
            txtUserPwd.PasswordChar = "*"
            cmdMask.Tag = "5012"
            cmdMask.Text = GetSingleString(Me, cmdMask.Tag, currLanguage)
        Else
            ' ChrW(0) as PasswordChar shows the text in plain form.
            txtUserPwd.PasswordChar = ChrW(0)
            cmdMask.Tag = "5011"
            cmdMask.Text = GetSingleString(Me, cmdMask.Tag, currLanguage)
        End If
    End Sub

#End Region

End Class
