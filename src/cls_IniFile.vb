' Reads, writes and deletes entries of one INI file through the ANSI Windows profile functions,
' with every call aimed at the path given to the constructor. The extra declarations alias
' WritePrivateProfileStringA with Integer parameters so that passing 0 sends NULL pointers, which
' the API reads as delete-section or flush requests.
Option Strict Off
Option Explicit On

Public Class cls_IniFile
    Private iniFileName As String

    Private Declare Function GetPrivateProfileInt Lib "kernel32" Alias "GetPrivateProfileIntA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal nDefault As Integer, ByVal lpFileName As String) As Integer
    Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Private Declare Function FlushPrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As Integer, ByVal lpKeyName As Integer, ByVal lpString As Integer, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' Same API with a 0 (NULL) key and value, which removes the section: Mono can't hand back a
    ''' Nothing String.
    ''' </summary>
    Private Declare Function DeletePrivateProfileSection Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As Integer, ByVal lpString As Integer, ByVal lpFileName As String) As Integer


    Public Sub New(ByVal cFileName As String)
        MyBase.New()
        iniFileName = cFileName
    End Sub

    ReadOnly Property FileName() As String
        Get
            Return iniFileName
        End Get
    End Property

    Sub WriteItem(ByVal SName As String, ByVal KName As String, ByVal sString As String)
        WritePrivateProfileString(SName, KName, sString, iniFileName)
    End Sub

    Function GetString(ByVal SName As String, ByVal KName As String, ByVal DefaultValue As String) As String
        Dim i As Integer
        Dim sString As String
        ' The API fills this fixed buffer of 2048 characters, so a longer value comes back cut to
        ' 2047.
        sString = Space(2048)
        i = GetPrivateProfileString(SName, KName, DefaultValue, sString, Len(sString), iniFileName)
        ' The return is the count of characters copied: a stored "fr" gives i = 2 and Left keeps
        ' "fr". A count of zero, which also happens for a key present with an empty value, falls
        ' back to DefaultValue.
        If i <> 0 Then
            Return Left(sString, i)
        Else
            Return DefaultValue
        End If
    End Function

    Sub DeleteItem(ByVal SName As String, ByVal KName As String)
        ' A null value makes the API remove only this key; the rest of the section stays.
        WritePrivateProfileString(SName, KName, Nothing, iniFileName)
    End Sub

    Sub DeleteSection(ByVal SName As String)
        ' A NULL key removes the whole section with all its keys.
        DeletePrivateProfileSection(SName, 0, 0, iniFileName)
    End Sub

    Sub FlushIniFile()
        ' With section, key and value all null, the API writes out its cached copy of the file
        ' instead of changing an entry.
        Call FlushPrivateProfileString(0, 0, 0, iniFileName)
    End Sub
End Class
