''' <summary>
''' Builds a digit string from a user name: each character code is doubled, reduced by 8, divided by
''' 6 and rounded to nearest, increased by 5, and its decimal text appended.
''' </summary>
Module mod_Register
    Private Const addition As Integer = 5
    Private Const Subtraction As Integer = 8
    Private Const Multiplication As Integer = 2
    Private Const Division As Integer = 6

    Public Function GenerateSIN(ByVal UserName As String) As String

        Dim strTemp As Integer
        Dim I As Integer
        Dim SIN As String
        
        For I = 1 To Len(UserName)
            strTemp = Asc(Mid(UserName, I, 1))
            strTemp = CInt(strTemp * Multiplication)
            strTemp = CInt(strTemp - Subtraction)
            ' Example 'A' (65): 130, then 122, then 20.33 rounds to 20, then 25.
            strTemp = CInt(strTemp / Division)
            strTemp = CInt(strTemp + addition)
            strTemp = CInt(strTemp)
            SIN = SIN & CStr(strTemp)

        Next I

        GenerateSIN = SIN

    End Function

End Module
