''' <summary>
''' Declares the ANSI ShellExecuteA entry point of shell32.dll, together with the error codes it can
''' return and the SW_ values accepted as nShowCmd.
''' </summary>
Module mod_ShellExecute


    ''' <summary>
    ''' A return above 32 means success; 32 or less is one of the error codes below, compared after
    ''' converting the IntPtr to an integer.
    ''' </summary>
    Public Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" _
               (ByVal hWnd As IntPtr, _
                ByVal lpOperation As String, _
                ByVal lpFile As String, _
                ByVal lpParameters As String, _
                ByVal lpDirectory As String, _
                ByVal nShowCmd As Integer) As IntPtr

    Public Const ERROR_BAD_FORMAT As Integer = 11
    Public Const SE_ERR_ACCESSDENIED As Integer = 5
    Public Const SE_ERR_ASSOCINCOMPLETE As Integer = 27
    Public Const SE_ERR_DDEBUSY As Integer = 30
    Public Const SE_ERR_DDEFAIL As Integer = 29
    Public Const SE_ERR_DDETIMEOUT As Integer = 28
    Public Const SE_ERR_DLLNOTFOUND As Integer = 32
    Public Const SE_ERR_FNF As Integer = 2
    Public Const SE_ERR_NOASSOC As Integer = 31
    Public Const SE_ERR_OOM As Integer = 8
    Public Const SE_ERR_PNF As Integer = 3
    Public Const SE_ERR_SHARE As Integer = 26

    ''' <summary>
    ''' Passed as nShowCmd to choose how the launched program's window is shown.
    ''' </summary>
    Public Const SW_HIDE As Integer = 0
    Public Const SW_MAXIMIZE As Integer = 3
    Public Const SW_MINIMIZE As Integer = 6
    Public Const SW_RESTORE As Integer = 9
    Public Const SW_SHOW As Integer = 5
    ''' <summary>
    ''' Same value as SW_MAXIMIZE.
    ''' </summary>
    Public Const SW_SHOWMAXIMIZED As Integer = 3
    Public Const SW_SHOWMINIMIZED As Integer = 2
    Public Const SW_SHOWMINNOACTIVE As Integer = 7
    Public Const SW_SHOWNA As Integer = 8
    Public Const SW_SHOWNOACTIVATE As Integer = 4
    Public Const SW_SHOWNORMAL As Integer = 1

End Module
