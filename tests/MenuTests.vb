''' <summary>
''' Runs the whole program from mod_SubMain.main and answers each window as it opens. The test then
''' checks the order in which the windows appeared and that iRunning ends False. The menu appears
''' three times: the first time it opens the password keeper, the second time the phone book, and
''' the third time it is closed, which ends the run.
''' </summary>
Public Class MenuTests
    <Fact>
    Public Sub MenuOpensEachWindowAndClosingTheMenuEndsTheProgram()
        Reset("alice", "secret1")
        ' Pointing WINDIR at the test folder and deleting the trial file there makes the register
        ' window appear first.
        Environment.SetEnvironmentVariable("WINDIR", Folder)
        File.Delete(Path.Combine(Folder, "IUSRKMP4.dll"))
        Dim opened As New List(Of String)
        Run(AddressOf mod_SubMain.main, onDialog:=
            Sub(f)
                opened.Add(f.Name)
                Select Case f.Name
                    Case "frm_Register"
                        DirectCast(f, frm_Register).cmdCancel.PerformClick()
                    Case "frm_Login"
                        Dim login = DirectCast(f, frm_Login)
                        login.cboUserName.SelectedItem = "alice"
                        login.txtUserPwd.Text = "secret1"
                        login.cmdOK.PerformClick()
                    Case "frm_Menu"
                        Dim menu = DirectCast(f, frm_Menu)
                        ' The number of menus seen so far, this one included, picks which button
                        ' is clicked.
                        Select Case opened.Where(Function(name) name = "frm_Menu").Count()
                            Case 1 : menu.cmdPK.PerformClick()
                            Case 2 : menu.cmdPPB.PerformClick()
                            Case Else : menu.Close()
                        End Select
                    Case Else
                        f.Close()
                End Select
            End Sub)
        Assert.Equal({"frm_Register", "frm_Login", "frm_Menu", "frm_PK", "frm_Menu", "frm_PB", "frm_Menu"}, opened)
        Assert.False(iRunning)
    End Sub
End Class
