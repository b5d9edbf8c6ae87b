''' <summary>
''' A phone book window over the PhoneBook table in the current user's database file, which is named
''' after currUserName under Data. On load it translates its captions, unless the language is "en",
''' and then fills the name list. Selecting a name reads that row back into the three text boxes.
''' Add, save and delete each run one parameterized statement, close the database and refill the
''' list. Rows are matched by Name alone, so save and delete act on every row that carries the
''' selected name.
''' </summary>
Public Class frm_PB

#Region " Constant "
    ''' <summary>
    ''' Resource keys that Set_frm_PBLanguageNumb writes into the form caption and into the
    ''' controls' Tag before the language lookup runs.
    ''' </summary>
    Private Enum enumLanguageNumb
        frmPB_Text = 1005
        lblName_Text = 2012
        lblPhone_Text = 2013
        lblAddress_Text = 2014
        cmdAdd_Text = 3008
        cmdSave_Text = 3009
        cmdDelete_Text = 3010
    End Enum
#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region " Procedure "
    Private Sub Set_frm_PBLanguage(ByVal Language As String)
        ' English keeps the designer captions.
        If Language = "en" Then Exit Sub
        ' The form stays hidden while its captions change, so it is never seen half translated.
        Me.Visible = False
        Update_frm_PBLanguage(Language)
        Me.Visible = True
    End Sub

    Private Sub Set_frm_PBLanguageNumb()
        Me.Text = enumLanguageNumb.frmPB_Text
        lblName.Tag = enumLanguageNumb.lblName_Text
        lblPhone.Tag = enumLanguageNumb.lblPhone_Text
        lblAddress.Tag = enumLanguageNumb.lblAddress_Text
        cmdAdd.Tag = enumLanguageNumb.cmdAdd_Text
        cmdSave.Tag = enumLanguageNumb.cmdSave_Text
        cmdDelete.Tag = enumLanguageNumb.cmdDelete_Text
    End Sub

    ''' <summary>
    ''' The language goes through Login.ini: it is written, flushed and read back, and SetLanguage
    ''' gets the value that was read back, while the caption lookup uses the argument. If the key
    ''' cannot be read, currLanguage becomes "No Data Exist!". Set_frm_PBLanguageNumb must run
    ''' before both lookups, because it puts the keys in place.
    ''' </summary>
    Private Sub Update_frm_PBLanguage(ByVal Language As String)
        currLanguage = Language
        Dim ini As New cls_IniFile(Application.StartupPath & "\Data\Login.ini")
        ini.WriteItem("KcMP_Language", "Language", currLanguage)
        Set_frm_PBLanguageNumb()
        ini.FlushIniFile()
        currLanguage = ini.GetString("KcMP_Language", "Language", "No Data Exist!")
        SetLanguage(Me, currLanguage)
        ' Me.Text holds the caption's key until here.
        Me.Text = GetSingleString(Me, Me.Text, Language)
    End Sub

    ''' <summary>
    ''' Rd is the shared reader that ReadData leaves open. Every database call in this form is
    ''' followed by CloseDatabase before the next call opens the file again.
    ''' </summary>
    Private Sub UpdateNameList()
        ReadData(Application.StartupPath & "\Data\" & currUserName & ".mdb", "SELECT Name FROM PhoneBook")
        lstName.Items.Clear()
        Do While Rd.Read
            lstName.Items.Add(Rd("Name"))
        Loop
        CloseDatabase()
    End Sub
#End Region

#Region " Events "
    Private Sub frm_PB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Set_frm_PBLanguage(currLanguage)
        UpdateNameList()
    End Sub

    Private Sub frm_PB_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Closing hands control back to the menu.
        iRunning = True
        iState = "frm_Menu"
    End Sub

    Private Sub lstName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstName.SelectedIndexChanged
        ' When nothing is selected (index -1), the lookup is skipped.
        If lstName.SelectedIndex < 0 Then Exit Sub
        ' The selected name is passed as a parameter, and only the first matching row is read.
        ' With duplicate names, the boxes show whichever row the query returns first.
        ReadData(Application.StartupPath & "\Data\" & currUserName & ".mdb", "SELECT * FROM PhoneBook WHERE Name = ?", lstName.SelectedItem)
        If Rd.Read Then
            txtName.Text = Rd("Name")
            txtPhone.Text = Rd("Phone")
            txtAddress.Text = Rd("Address")
        End If
        CloseDatabase()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' Name and phone are required and the address may be empty. The messages come from keys
        ' 5008 and 5009 in the current language.
        If txtName.Text = "" Then
            MsgBox(GetSingleString(Me, "5008", currLanguage))
            txtName.Focus()
            Exit Sub
        End If
        If txtPhone.Text = "" Then
            MsgBox(GetSingleString(Me, "5009", currLanguage))
            txtPhone.Focus()
            Exit Sub
        End If
        ' Nothing checks for an existing name, so adding the same name twice stores two rows.
        RunSQL(Application.StartupPath & "\Data\" & currUserName & ".mdb", "INSERT INTO PhoneBook (Name, Phone, Address) VALUES (?, ?, ?)", txtName.Text, txtPhone.Text, txtAddress.Text)
        CloseDatabase()
        UpdateNameList()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If lstName.SelectedIndex < 0 Then Exit Sub
        ' The WHERE clause uses the name selected in the list, not txtName, and that is what lets
        ' a rename work. For example, select Zoe, type Zoey and save: the Zoe row is rewritten as
        ' Zoey.
        RunSQL(Application.StartupPath & "\Data\" & currUserName & ".mdb", "UPDATE PhoneBook SET Name = ?, Phone = ?, Address = ? WHERE Name = ?", txtName.Text, txtPhone.Text, txtAddress.Text, lstName.SelectedItem)
        CloseDatabase()
        UpdateNameList()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If lstName.SelectedIndex < 0 Then Exit Sub
        ' Only a Yes answer to the confirmation (key 5007) deletes. Any other answer leaves the
        ' table and the list unchanged.
        If MsgBox(GetSingleString(Me, "5007", currLanguage), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            RunSQL(Application.StartupPath & "\Data\" & currUserName & ".mdb", "DELETE FROM PhoneBook WHERE Name = ?", lstName.SelectedItem)
            CloseDatabase()
            UpdateNameList()
        End If
    End Sub
#End Region

End Class
