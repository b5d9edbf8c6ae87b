Module mod_PublicVariable
    Public currUserName As String
    Public currUserPwd As String
    Public currChangePwd As String
    Public currLanguage As String = "resEnglish"

    Public iRunning As Boolean
    Public iState As String
    Public currEditRecord As String
    ' Group of the record frm_PK shows; with currEditRecord (its Title) it picks one row.
    Public currEditGroup As String

    Public frm_PK_Refresh As Boolean
    Public frm_PB_Refresh As Boolean

End Module
