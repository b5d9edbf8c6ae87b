Module mod_PublicVariable
    Public currUserName As String
    Public currUserPwd As String
    Public currChangePwd As String
    Public currLanguage As String = "resEnglish"

    Public iRunning As Boolean
    Public iState As String
    Public currEditRecord As String

    Public frm_PK_Refresh As Boolean
    Public frm_PB_Refresh As Boolean

End Module
