Imports System.Reflection
Imports System.Runtime.InteropServices

' The forms share the program's module variables and its Data folder: one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module TestHelpers
    ''' <summary>The program's folder under test: RalviVo.exe and what the build puts beside it.</summary>
    Public ReadOnly Folder As String = Path.GetDirectoryName(GetType(TestHelpers).Assembly.Location)

    <DllImport("__Internal")>
    Private Function mono_runtime_set_main_args(ByVal argc As Integer, ByVal argv As String()) As Integer
    End Function

    Sub New()
        ' Under dotnet test the process is the test host, which lies in the SDK's folder, and
        ' Mono takes Application.StartupPath from the command line: point it at RalviVo.exe here.
        mono_runtime_set_main_args(1, {Path.Combine(Folder, "RalviVo.exe")})
    End Sub

    Public Function DataFile(ByVal name As String) As String
        Return Path.Combine(Folder, "Data", name)
    End Function

    ''' <summary>
    ''' A fresh Data folder with English stored, and each user given as a name and a password, set up
    ''' as New User does: the encrypted password in Login.ini and a copy of NewUser.kcx.
    ''' </summary>
    Public Sub Reset(ByVal ParamArray namesAndPasswords() As String)
        Directory.Delete(Path.Combine(Folder, "Data"), True)
        Directory.CreateDirectory(Path.Combine(Folder, "Data"))
        File.WriteAllText(DataFile("Login.ini"), "[KcMP_Language]" & vbLf & "Language=en" & vbLf)
        For i As Integer = 0 To namesAndPasswords.Length - 1 Step 2
            Call New cls_IniFile(DataFile("Login.ini")).WriteItem(namesAndPasswords(i), "Password", Encryption(namesAndPasswords(i + 1)))
            File.Copy(Path.Combine(Folder, "NewUser.kcx"), DataFile(namesAndPasswords(i) & ".mdb"))
        Next
        currLanguage = "en"
        If namesAndPasswords.Length > 0 Then currUserName = namesAndPasswords(0)
    End Sub

    Public Function Shown(Of T As Form)(ByVal form As T) As T
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>
    ''' Runs act and returns the texts of the message boxes it opened, each answered with reply.
    ''' Every other dialog that opens is handed to onDialog, which must close it.
    ''' </summary>
    Public Function Run(ByVal act As Action, Optional ByVal reply As MsgBoxResult = MsgBoxResult.Ok, Optional ByVal onDialog As Action(Of Form) = Nothing) As List(Of String)
        Dim messages As New List(Of String)
        Dim seen As New HashSet(Of Form)
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                     If Not f.Modal OrElse Not seen.Add(f) Then Continue For
                                     If f.GetType().Name = "MessageBoxForm" Then
                                         ' Mono's message box keeps its text in this field.
                                         messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                                         f.DialogResult = CType(reply, DialogResult)
                                     Else
                                         Dim dialog As Form = f
                                         f.BeginInvoke(Sub() onDialog(dialog))
                                     End If
                                 Next
                             End Sub
        tmr.Start()
        Try
            act()
        Finally
            tmr.Dispose()
        End Try
        Return messages
    End Function
End Module
