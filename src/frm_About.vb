' Shows the about dialog and, when the shared current language is anything but "en", replaces its
' texts before display. Translation stores the language in Data\Login.ini, tags the controls with
' numeric ids, hands the form to SetLanguage and then looks up the title in the resource files
' under Language. The version text is appended afterwards.
Partial Public Class frm_About

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Enum FrmAbout
        frmAbout_Text = 4014
        lblThanks_Text = 2025
        lblEmail_Text = 2026
        cmdOK_Text = 3004
    End Enum

    Private Sub Set_frm_AboutLanguage(ByVal Language As String)
        If Language = "en" Then
            Exit Sub
        Else
            Me.Visible = False
            Update_frm_AboutLanguage(Language)
            Me.Visible = True
        End If
    End Sub

    Private Sub Set_frm_AboutLanguageNumb()
        ' The title takes the id as text, here 4014, and each control keeps its id in Tag, so the
        ' numbers can act as lookup keys.
        Me.Text = FrmAbout.frmAbout_Text
        Me.lblThanks.Tag = FrmAbout.lblThanks_Text
        Me.lblEmail.Tag = FrmAbout.lblEmail_Text
        Me.cmdOK.Tag = FrmAbout.cmdOK_Text
    End Sub

    Private Sub Update_frm_AboutLanguage(ByVal Language As String)
        Dim objRM As System.Resources.ResourceManager
        Dim objCulture As System.Globalization.CultureInfo

        currLanguage = Language

        Dim objIniFile As New cls_IniFile(Application.StartupPath & "\Data\Login.ini")
        objIniFile.WriteItem("KcMP_Language", "Language", currLanguage)
        Set_frm_AboutLanguageNumb()
        objIniFile.FlushIniFile()
        ' Reading back gives the value the file actually holds; if the read yields nothing, the
        ' language becomes the default text.
        currLanguage = objIniFile.GetString("KcMP_Language", "Language", "No Data Exist!")

        SetLanguage(Me, currLanguage)

        objRM = System.Resources.ResourceManager.CreateFileBasedResourceManager("MyResource", Application.StartupPath & "\Language", Nothing)

        objCulture = New System.Globalization.CultureInfo(Language)

        Me.Text = objRM.GetString(Me.Text, objCulture)
        objRM.ReleaseAllResources()
    End Sub


    Private Sub frm_About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Set_frm_AboutLanguage(currLanguage)
        ' The version suffix is added after translation, so it appears unchanged in every
        ' language.
        Me.Text = Me.Text & " KcMemory Pad v1.1 Build #01"

    End Sub


    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub
End Class
