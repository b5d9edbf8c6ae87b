Module mod_SubMain

    <STAThread()> _
    Sub main()
        'Call the first TIME to register the software
        Dim registerForm As New frm_Register()
        If registerForm.chkSIN = False Then
            registerForm.ShowDialog()
        End If


        'Call the User Login form
        Dim loginForm As New frm_Login()
        loginForm.ShowDialog()

        'Call the Main Form Menu and then form
        While iRunning
            If iState = "frm_Menu" Then
                Dim menuForm As New frm_Menu()
                menuForm.ShowDialog()
                menuForm.Dispose()
            ElseIf iState = "frm_PK" Then
                Dim pkForm = New frm_PK()
                pkForm.ShowDialog()
                pkForm.Dispose()
            ElseIf iState = "frm_PB" Then
                Dim pbForm = New frm_PB()
                pbForm.ShowDialog()
                pbForm.Dispose()
            End If
        End While

    End Sub

End Module
