' Collects one new password-keeper entry and inserts it into the current user's database. On load,
' the form applies the saved language and fills the group list with the group names already
' stored. Add validates the fields, inserts the row, adds any new group name to the list and
' clears the inputs so another entry can follow. Cancel closes the form.
Imports System.Globalization
Imports System.Resources

Public Class frm_PKNew

    Private Enum Language_Number
        frmPKNew_Text = 1004
        lblGroupName_Text = 2008
        lblTitle_Text = 2009
        lblUserName_Text = 2000
        lblUserPwd_Text = 2001
        lblLink_Text = 2010
        lblMemo_Text = 2011
        cmdAdd_Text = 3008
        cmdCancel_Text = 3005
    End Enum

    ''' <summary>
    ''' Counts successful inserts while this form is open; it starts at 0 and is shown in the status
    ''' label after each add.
    ''' </summary>
    Dim AddedCount As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Checks the fields in order and stops at the first empty one, showing its message and
    ''' focusing it. The function then returns its default False, so it returns True only when every
    ''' required field is filled; Memo is optional.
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
        Else
            CheckValidData = True
        End If
    End Function

    ''' <summary>
    ''' "en" leaves the form as designed. Any other language hides the form while its texts are
    ''' swapped, then shows it again.
    ''' </summary>
    Private Sub Set_frm_PKNewLanguage(ByVal Language As String)
        If Language = "en" Then ' Language is English when input "en" and method will stop.

        Else ' For others language update.
            Me.Visible = False
            Update_frm_PKNewLanguage(Language)
            Me.Visible = True
        End If
    End Sub

    Private Sub Update_frm_PKNewLanguage(ByVal Language As String)
        Dim fLanguageCulture As CultureInfo

        ' The chosen language is saved to Login.ini and flushed, then read back, so the form uses
        ' the stored value, or "No Data Exist!" if the key is missing.
        currLanguage = Language
        Dim objKcMPLanguageFile As New cls_IniFile(Application.StartupPath & "\Data\Login.ini")

        objKcMPLanguageFile.WriteItem("KcMP_Language", "Language", currLanguage)

        Set_frm_PKNewLanguageNumb()

        objKcMPLanguageFile.FlushIniFile()

        currLanguage = objKcMPLanguageFile.GetString("KcMP_Language", "Language", "No Data Exist!")

        SetLanguage(Me, currLanguage)

        Dim ResourceFile As ResourceManager = ResourceManager.CreateFileBasedResourceManager("MyResource", Application.StartupPath & "\Language", Nothing)
        fLanguageCulture = New CultureInfo(Language)
        ' The current caption serves as the resource key, so the numbers must be assigned before
        ' this lookup.
        Me.Text = ResourceFile.GetString(Me.Text, fLanguageCulture)
        ResourceFile.ReleaseAllResources()

    End Sub

    Private Sub Set_frm_PKNewLanguageNumb()
        Me.Text = Language_Number.frmPKNew_Text

        lblGroupName.Text = Language_Number.lblGroupName_Text
        lblTitle.Tag = Language_Number.lblTitle_Text
        lblUserName.Tag = Language_Number.lblUserName_Text
        lblUserPwd.Tag = Language_Number.lblUserPwd_Text
        lblLink.Tag = Language_Number.lblLink_Text
        lblMemo.Tag = Language_Number.lblMemo_Text

        cmdAdd.Tag = Language_Number.cmdAdd_Text
        cmdCancel.Tag = Language_Number.cmdCancel_Text
    End Sub

    Private Sub frm_PKNew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Set_frm_PKNewLanguage(currLanguage)
        Try
            ' Grouping by GroupName gives each group once. The Finally block closes the database
            ' even if reading fails, but the error still propagates.
            ReadData(Application.StartupPath & "\Data\" & currUserName & ".mdb", "SELECT GroupName FROM PasswordKeeper Group BY GroupName")
            Do While Rd.Read
                cboGroupName.Items.Add(Rd("GroupName"))
            Loop
        Finally
            CloseDatabase()
        End Try
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim sSQL As String
        Dim i As Integer

        If CheckValidData() = False Then
            Exit Sub
        End If
        Try
            ' Single quotes are doubled so they stay inside the SQL string literals; every field
            ' except the password is trimmed.
            sSQL = "INSERT INTO PasswordKeeper VALUES ('" & Replace(Trim(cboGroupName.Text), "'", "''") & "','" & Replace(Trim(txtTitle.Text), "'", "''") & "','" & Replace(Trim(txtUserName.Text), "'", "''") & "','" & Replace(txtUserPwd.Text, "'", "''") & "','" & Replace(Trim(txtLink.Text), "'", "''") & "','" & Replace(Trim(txtMemo.Text), "'", "''") & "')"
            RunSQL(Application.StartupPath & "\Data\" & currUserName & ".mdb", sSQL)
            ' Adds the group only if it is not already listed. For example, with items "Mail" and
            ' "Bank", typing "Bank" jumps past the Add, while "Work" is appended.
            For i = 0 To cboGroupName.Items.Count - 1
                If cboGroupName.Text = cboGroupName.Items(i) Then
                    GoTo Exit_For
                End If
            Next
            cboGroupName.Items.Add(cboGroupName.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
            cboGroupName.Focus()
            Exit Sub
        End Try
Exit_For:
        cboGroupName.Text = ""
        txtTitle.Text = ""
        txtUserName.Text = ""
        txtUserPwd.Text = ""
        txtLink.Text = ""
        txtMemo.Text = ""
        cboGroupName.Focus()
        ' This flag marks the data as changed; after the third successful add, the status reads
        ' the message followed by " 3".
        frm_PK_Refresh = True
        CloseDatabase()
        AddedCount = AddedCount + 1
        lblStatus.Text = GetSingleString(Me, "5006", currLanguage) + " " + CStr(AddedCount)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

End Class
