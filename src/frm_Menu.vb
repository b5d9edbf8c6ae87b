' A start menu whose two buttons set the shared iRunning and iState to pick the next screen and
' then close the form. On load, unless the language is "en", it saves the language to Login.ini,
' tags controls with numeric ids, passes the form to SetLanguage and looks up the caption in a
' file-based resource set.
Option Strict Off
Partial Public Class frm_Menu

    ''' <summary>
    ''' Numeric ids: 1002 is the caption key, and the button ids go into each button's Tag.
    ''' </summary>
    Private Enum frm_MenuNumber
        frmMenu_Text = 1002

        cmdPK_Text = 3006
        cmdPPB_Text = 3007
    End Enum

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Set_frm_MenuLanguage(ByVal Language As String)
        ' For "en" the designer texts stay and Login.ini is not written.
        If Language = "en" Then Exit Sub
        ' The form is hidden while its texts are rewritten.
        Me.Visible = False
        Update_frm_MenuLanguage(Language)
        Me.Visible = True
    End Sub

    Private Sub Set_frm_MenuLanguageNumb()
        ' Option Strict Off turns the enum into the string "1002", which is later used as the
        ' caption's resource key.
        Me.Text = frm_MenuNumber.frmMenu_Text
        cmdPK.Tag = frm_MenuNumber.cmdPK_Text
        cmdPPB.Tag = frm_MenuNumber.cmdPPB_Text
    End Sub

    Private Sub Update_frm_MenuLanguage(ByVal Language As String)
        currLanguage = Language
        Dim strSec As String = "KcMP_Language", strKey As String = "Language"
        '--------------------------Write Language-->Ini File --------------------------
        Dim INIFile As New cls_IniFile(Application.StartupPath + "\Data\Login.ini")
        INIFile.WriteItem(strSec, strKey, currLanguage)
        '--------------------------Insert Control Numbers-------------------------------

        Set_frm_MenuLanguageNumb()

        '--------------------------Save-->Ini File ------------------------------------
        INIFile.FlushIniFile()
        '--------------------------GET whole control text-->Ini File--------------------
        currLanguage = INIFile.GetString(strSec, strKey, "No Data Exist!")
        SetLanguage(Me, currLanguage)
        '--------------------------GET form caption text -->Resources File-------------
        Dim rm As System.Resources.ResourceManager = System.Resources.ResourceManager.CreateFileBasedResourceManager("MyResource", Application.StartupPath + "\Language", Nothing)
        Dim ci As New System.Globalization.CultureInfo(Language)
        ' The key "1002" is looked up for the chosen culture and replaced by the localized
        ' caption.
        Me.Text = rm.GetString(Me.Text, ci)
        rm.ReleaseAllResources()
    End Sub


    Private Sub frm_Menu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Set_frm_MenuLanguage(currLanguage)
        ' Only a button click sets iRunning True, so closing the form any other way leaves it
        ' False.
        iRunning = False
    End Sub

    Private Sub cmdPK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPK.Click
        iRunning = True
        iState = "frm_PK"
        Me.Close()
    End Sub

    Private Sub cmdPPB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPPB.Click
        iRunning = True
        iState = "frm_PB"
        Me.Close()
    End Sub
End Class
