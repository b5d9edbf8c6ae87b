''' <summary>
''' Scrambles a printable-ASCII password of 6 to 30 characters into a longer string and restores it.
''' Encryption validates the input and moves each character code elsewhere within 33..126. It then
''' swaps neighbouring characters and hides each result character behind a run of random filler.
''' Last, it appends the length plus 30, written as two symbols. Decryption turns those two trailing
''' symbols back into the length, recomputes the same filler run, picks out the real characters, and
''' undoes the swap and then the shift. The module-level pwdLength and pwdHidePos are overwritten by
''' every call to either public function.
''' </summary>
Module mod_EncryptDecrypt
    ''' <summary>
    ''' Filler budget: each real character is preceded by about pwdLocker / length random
    ''' characters.
    ''' </summary>
    Private Const pwdLocker As Integer = 128
    ''' <summary>
    ''' Upper length bound, and also the offset added to the length before it is encoded, so the
    ''' stored number always has two digits (36 to 60).
    ''' </summary>
    Private Const pwdMaxLng As Integer = 30
    Private pwdHidePos As Integer
    Private pwdLength As Integer

    ''' <summary>
    ''' Together with pwdHigRange this gives printable ASCII without space, which covers every code
    ''' pwdChkValid accepts and pwdRandomChar produces.
    ''' </summary>
    Private Const pwdLowRange As Integer = 33
    Private Const pwdHigRange As Integer = 126
    ''' <summary>
    ''' Shift used by pwdAddRange; codes above 111 would pass 126, so those are mirrored instead.
    ''' </summary>
    Private Const pwdRange As Integer = 15
    ''' <summary>
    ''' Matched by position: the digit at position n here is written as the symbol at position n of
    ''' pwdHideCodeSymb, and read back the other way.
    ''' </summary>
    Private Const pwdHideCodeNumb As String = "1234567890"
    Private Const pwdHideCodeSymb As String = "$^*)!#%&(@"

#Region "Password Encryption"
    ''' <summary>
    ''' On invalid input the original password is returned unchanged after pwdChkValid has shown its
    ''' message; a valid 6-character input yields 6 × (21 + 1) + 2 = 134 characters.
    ''' </summary>
    Public Function Encryption(ByVal Password As String) As String
        'Set Global Variable
        'If Encryption and Descryption are use seperatly
        'then code must write in every sub.

        pwdLength = Len(Password)
        ' Rounds to nearest, e.g. 128/6 = 21.33 gives 21 and 128/30 = 4.27 gives 4; Decryption
        ' repeats this exact expression to find the same spacing.
        If pwdLength > 0 Then pwdHidePos = CInt(pwdLocker / pwdLength)

        Dim pwdListChar(pwdLength - 1) As String
        Dim strTmp2 As String

        'Check the Password 
        'First instruction is check password validation vaild and then Encryption
        If Not pwdChkValid(Password) Then Return (Password)

        'Start Encryption
        Password = pwdAddRange(Password)
        ' Shift first, then swap; Decryption undoes them in the opposite order.
        Password = pwdSwapChar(Password)

        For intLoop As Integer = 0 To pwdLength - 1
            pwdListChar(intLoop) = Mid(Password, intLoop + 1, 1)
        Next

        ' Real character k (from 1) lands at position k × (pwdHidePos + 1), after pwdHidePos
        ' random characters.
        For intLoop As Integer = 0 To pwdLength - 1
            For TempCounter As Integer = 0 To pwdHidePos - 1
                strTmp2 = strTmp2 & pwdRandomChar()
            Next
            strTmp2 = strTmp2 & Mid(Password, intLoop + 1, 1)
        Next

        ' Length 6 becomes 36; the sum is implicitly turned into its decimal text, then each digit
        ' is mapped, giving "*#".
        strTmp2 = strTmp2 & pwdHideLength(pwdLength + pwdMaxLng)

        Encryption = strTmp2

    End Function

    Private Function pwdRandomChar() As String
        ' Randomize reseeds from the system timer on each call; Rnd is in [0,1), so Int(94 × Rnd +
        ' 33) lands in 33..126.
        Randomize()
        pwdRandomChar = Chr(CInt(Int(94 * Rnd() + pwdLowRange)))
    End Function

    ''' <summary>
    ''' Checks length 6..pwdMaxLng and that every character code lies in 33..126; the first rule
    ''' broken shows a message box and returns False.
    ''' </summary>
    Private Function pwdChkValid(ByVal pwd As String) As Boolean
        Dim TempCheck As Integer
        Dim TempAscii As Integer


        If Len(pwd) < 6 Then
            MsgBox("Password can not less then 6 Character")
            Return (False)
        ElseIf Len(pwd) > pwdMaxLng Then
            MsgBox("Password can not longer than 30 Character")
            Return (False)
        End If

        For TempCheck = 1 To Len(pwd)
            TempAscii = Asc(Mid(pwd, TempCheck, 1))
            If TempAscii < pwdLowRange Or TempAscii > pwdHigRange Then
                MsgBox("Password only can be Alphabet, Numeric or Symbol")
                Return (False)
            End If
        Next

        Return (True)

    End Function

    Private Function pwdAddRange(ByVal pwd As String) As String
        Dim TempCounter, TempAscii As Integer
        Dim TempPassword As String

        For TempCounter = 1 To Len(pwd)

            'Shift the ascii value up by pwdRange
            'if value is above 111 mirror it back into the low range
            If Asc(Mid(pwd, TempCounter, 1)) > 111 Then
                ' Mirror: 112 maps to 47 and 126 to 33, filling 33..47, which the shift never
                ' reaches, so no two inputs collide.
                TempAscii = pwdLowRange + (pwdHigRange - Asc(Mid(pwd, TempCounter, 1)))
                TempPassword = TempPassword & Chr(TempAscii)
            Else
                ' Codes 33..111 move to 48..126, e.g. 'A' (65) becomes 80 ('P').
                TempPassword = TempPassword & Chr(Asc(Mid(pwd, TempCounter, 1)) + pwdRange)
            End If
        Next
        pwdAddRange = TempPassword

    End Function

    ''' <summary>
    ''' Swaps each adjacent pair, so "abcdef" becomes "badcfe"; the result always has the input's
    ''' length.
    ''' </summary>
    Private Function pwdSwapChar(ByVal pwd As String) As String
        Dim TempCounter As Integer
        Dim TempString As String

        For TempCounter = 2 To Len(pwd) Step 2
            TempString = TempString & Mid(pwd, TempCounter, 1) & Mid(pwd, TempCounter - 1, 1)
        Next

        ' With odd length the unpaired last character goes before the final swapped one: "abcde"
        ' gives "badc", then "bad" & "e" & "c" = "badec".
        If Len(pwd) Mod 2 <> 0 Then
            TempString = Mid(TempString, 1, Len(pwd) - 2) & Mid(pwd, Len(pwd), 1) & Mid(TempString, Len(TempString), 1)
        End If

        pwdSwapChar = TempString

    End Function

    ''' <summary>
    ''' Maps each digit through the two tables; any non-digit character is dropped.
    ''' </summary>
    Private Function pwdHideLength(ByVal pwd As String) As String
        Dim I As Integer
        Dim strTmp1 As String
        Dim strTmp2 As String

        For I = 1 To Len(pwd)
            strTmp1 = Mid(pwd, I, 1)
            If strTmp1 = Mid(pwdHideCodeNumb, 1, 1) Then
                strTmp2 = strTmp2 & Mid(pwdHideCodeSymb, 1, 1)
            ElseIf strTmp1 = Mid(pwdHideCodeNumb, 2, 1) Then
                strTmp2 = strTmp2 & Mid(pwdHideCodeSymb, 2, 1)
            ElseIf strTmp1 = Mid(pwdHideCodeNumb, 3, 1) Then
                strTmp2 = strTmp2 & Mid(pwdHideCodeSymb, 3, 1)
            ElseIf strTmp1 = Mid(pwdHideCodeNumb, 4, 1) Then
                strTmp2 = strTmp2 & Mid(pwdHideCodeSymb, 4, 1)
            ElseIf strTmp1 = Mid(pwdHideCodeNumb, 5, 1) Then
                strTmp2 = strTmp2 & Mid(pwdHideCodeSymb, 5, 1)
            ElseIf strTmp1 = Mid(pwdHideCodeNumb, 6, 1) Then
                strTmp2 = strTmp2 & Mid(pwdHideCodeSymb, 6, 1)
            ElseIf strTmp1 = Mid(pwdHideCodeNumb, 7, 1) Then
                strTmp2 = strTmp2 & Mid(pwdHideCodeSymb, 7, 1)
            ElseIf strTmp1 = Mid(pwdHideCodeNumb, 8, 1) Then
                strTmp2 = strTmp2 & Mid(pwdHideCodeSymb, 8, 1)
            ElseIf strTmp1 = Mid(pwdHideCodeNumb, 9, 1) Then
                strTmp2 = strTmp2 & Mid(pwdHideCodeSymb, 9, 1)
            ElseIf strTmp1 = Mid(pwdHideCodeNumb, 10, 1) Then
                strTmp2 = strTmp2 & Mid(pwdHideCodeSymb, 10, 1)
            End If
        Next
        pwdHideLength = strTmp2
    End Function

#End Region


#Region "Password Descryption"
    ''' <summary>
    ''' Expects the layout built by Encryption, whose last two characters encode length + 30.
    ''' </summary>
    Public Function Decryption(ByVal Password As String) As String
        ' "*#" converts to "36"; Val gives 36, and subtracting 30 leaves length 6.
        pwdLength = Val(pwdConvertLength(Mid(Password, Len(Password) - 1, 2))) - pwdMaxLng
        pwdHidePos = CInt(pwdLocker / pwdLength)

        Dim I As Integer
        Dim strTmp1 As String

        ' Takes every (pwdHidePos + 1)-th character: for length 6, positions 22, 44 … 132 of 134.
        ' The next step is past the final real character by pwdHidePos + 1 ≥ 5, so the two length
        ' symbols are never picked.
        For I = (pwdHidePos + 1) To Len(Password) Step (pwdHidePos + 1)
            strTmp1 = strTmp1 & Mid(Password, I, 1)
        Next

        strTmp1 = pwdRewindChar(strTmp1)
        strTmp1 = pwdRewindRange(strTmp1)

        Decryption = strTmp1

    End Function


    ''' <summary>
    ''' Inverse of pwdAddRange: codes below 48 came from the mirror, so 47 returns to 112 and 33 to
    ''' 126; all others drop by 15.
    ''' </summary>
    Private Function pwdRewindRange(ByVal pwd As String) As String
        Dim I, tmp As Integer
        Dim tmpStr As String

        For I = 1 To Len(pwd)
            If (Asc(Mid(pwd, I, 1)) - pwdRange) < pwdLowRange Then
                tmp = pwdHigRange - (Asc(Mid(pwd, I, 1)) - pwdLowRange)
                tmpStr = tmpStr & Chr(tmp)
            Else
                tmpStr = tmpStr & Chr(Asc(Mid(pwd, I, 1)) - pwdRange)
            End If
        Next

        pwdRewindRange = tmpStr

    End Function

    Private Function pwdRewindChar(ByVal pwd As String) As String
        Dim I As Integer
        Dim strTmp As String

        ' Odd length: swap the last two characters back, "badec" to "badce", so the pair loop
        ' yields "abcd" and the leftover "e" is appended after it.
        If Len(pwd) Mod 2 Then
            pwd = Mid(pwd, 1, Len(pwd) - 2) & Mid(pwd, Len(pwd), 1) & Mid(pwd, Len(pwd) - 1, 1)
        End If

        For I = 2 To Len(pwd) Step 2
            strTmp = strTmp & Mid(pwd, I, 1) & Mid(pwd, I - 1, 1)
        Next

        If Len(pwd) Mod 2 <> 0 Then
            strTmp = strTmp & Mid(pwd, Len(pwd), 1)
        End If

        pwdRewindChar = strTmp
    End Function

    ''' <summary>
    ''' Inverse of pwdHideLength; characters not in pwdHideCodeSymb are dropped.
    ''' </summary>
    Private Function pwdConvertLength(ByVal pwd As String) As String
        Dim I As Integer
        Dim strTmp1 As String
        Dim strTmp2 As String

        For I = 1 To Len(pwd)
            strTmp1 = Mid(pwd, I, 1)
            If strTmp1 = Mid(pwdHideCodeSymb, 1, 1) Then
                strTmp2 = strTmp2 & Mid(pwdHideCodeNumb, 1, 1)
            ElseIf strTmp1 = Mid(pwdHideCodeSymb, 2, 1) Then
                strTmp2 = strTmp2 & Mid(pwdHideCodeNumb, 2, 1)
            ElseIf strTmp1 = Mid(pwdHideCodeSymb, 3, 1) Then
                strTmp2 = strTmp2 & Mid(pwdHideCodeNumb, 3, 1)
            ElseIf strTmp1 = Mid(pwdHideCodeSymb, 4, 1) Then
                strTmp2 = strTmp2 & Mid(pwdHideCodeNumb, 4, 1)
            ElseIf strTmp1 = Mid(pwdHideCodeSymb, 5, 1) Then
                strTmp2 = strTmp2 & Mid(pwdHideCodeNumb, 5, 1)
            ElseIf strTmp1 = Mid(pwdHideCodeSymb, 6, 1) Then
                strTmp2 = strTmp2 & Mid(pwdHideCodeNumb, 6, 1)
            ElseIf strTmp1 = Mid(pwdHideCodeSymb, 7, 1) Then
                strTmp2 = strTmp2 & Mid(pwdHideCodeNumb, 7, 1)
            ElseIf strTmp1 = Mid(pwdHideCodeSymb, 8, 1) Then
                strTmp2 = strTmp2 & Mid(pwdHideCodeNumb, 8, 1)
            ElseIf strTmp1 = Mid(pwdHideCodeSymb, 9, 1) Then
                strTmp2 = strTmp2 & Mid(pwdHideCodeNumb, 9, 1)
            ElseIf strTmp1 = Mid(pwdHideCodeSymb, 10, 1) Then
                strTmp2 = strTmp2 & Mid(pwdHideCodeNumb, 10, 1)
            End If
        Next

        pwdConvertLength = strTmp2
    End Function

#End Region

End Module
