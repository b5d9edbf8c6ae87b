' Tracks a trial period and registration in a four-line text file under the Windows directory
' holding name, serial, last-check date and remaining days. On load, chkSIN reads the file,
' accepts it when the serial equals GenerateSIN of the name, and otherwise counts down the days
' and rewrites the file through writeRegFile. cmdRegister_Click replaces the file with a verified
' name and serial, and cmdCancel_Click ends the program once no days remain.
Imports System.IO

Public Class frm_Register
    ''' <summary>
    ''' Appended directly to the WINDIR value, so the leading backslash supplies the path separator.
    ''' </summary>
    Private Const HideFileName As String = "\IUSRKMP4.dll"
    Private UserName As String
    Private UserSIN As String
    Private UserDate As String
    Private UserDays As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        ' Mono loses client height when ControlBox is set after ClientSize: give the designed size again.
        Me.ClientSize = New System.Drawing.Size(322, 119)
    End Sub

    ''' <summary>
    ''' FileMode.Create truncates any existing file, so the seek to the end lands at zero and the
    ''' four fields replace the old contents in the order chkSIN reads them.
    ''' </summary>
    Private Sub writeRegFile()
        Dim fsToWrite As FileStream
        Dim fwriter As StreamWriter
        Dim SysInfo As String
        SysInfo = Environment.GetEnvironmentVariable("WINDIR")
        fsToWrite = New FileStream(SysInfo + HideFileName, FileMode.Create, FileAccess.Write)
        fwriter = New StreamWriter(fsToWrite)
        fwriter.BaseStream.Seek(0, SeekOrigin.End)
        fwriter.WriteLine(UserName)
        fwriter.WriteLine(UserSIN)
        fwriter.WriteLine(UserDate)
        fwriter.WriteLine(UserDays)
        fwriter.Flush()
        fwriter.Close()
    End Sub
    Public Function chkSIN() As Boolean
        Try
            Dim fsToRead As FileStream
            Dim freader As StreamReader
            Dim SysInfo As String
            SysInfo = Environment.GetEnvironmentVariable("WINDIR")
            fsToRead = New FileStream(SysInfo + HideFileName, FileMode.Open, FileAccess.Read)
            freader = New StreamReader(fsToRead)
            freader.BaseStream.Seek(0, SeekOrigin.Begin)
            UserName = freader.ReadLine
            UserSIN = freader.ReadLine
            UserDate = freader.ReadLine
            UserDays = freader.ReadLine
            freader.Close()

            ' A matching nonempty serial returns True without rewriting the file; every other path
            ' returns the default False.
            If UserSIN = GenerateSIN(UserName) And UserSIN <> "" Then
                chkSIN = True
                Exit Function
            End If

            ' Empty days start a 30-day trial dated today, and used-up days or a stored date later
            ' than today pin the count at zero. Otherwise the elapsed days are subtracted and the
            ' date moves to today, e.g. 30 days stored on the 1st and checked on the 4th leaves
            ' 27, dated the 4th.
            If UserDays = "" Then
                UserDate = Format(Now, "dd-MMM,yyyy")
                UserDays = 30
            ElseIf UserDays <= 0 Or DateDiff("d", UserDate, Format(Now, "dd-MMM,yyyy")) < 0 Then
                UserDate = UserDate
                UserDays = 0
            Else
                UserDays = UserDays - DateDiff("d", UserDate, Format(Now, "dd-MMM,yyyy"))
                UserDate = Format(Now, "dd-MMM,yyyy")
            End If
            writeRegFile()

        Catch
            UserName = ""
            UserSIN = ""
            UserDate = Format(Now, "dd-MMM,yyyy")
            UserDays = 30
            writeRegFile()
        End Try
    End Function
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' End stops the whole application, not just this form.
        If UserDays <= 0 Or DateDiff("d", UserDate, Format(Now, "dd-MMM,yyyy")) < 0 Then
            UserDays = 0
            writeRegFile()
            MsgBox("You must register to use this program!")
            End
        Else
            Me.Close()
        End If

    End Sub

    Private Sub cmdRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRegister.Click
        ' Blank date and days are written, so the file then holds only the registration.
        If GenerateSIN(Me.txtRegName.Text) = Me.txtSIN.Text And Me.txtRegName.Text <> "" Then
            MsgBox("Thanks for register")
            Dim fsToWrite As FileStream
            Dim fwriter As StreamWriter
            Dim SysInfo As String
            SysInfo = Environment.GetEnvironmentVariable("WINDIR")
            fsToWrite = New FileStream(SysInfo + HideFileName, FileMode.Create, FileAccess.Write)
            fwriter = New StreamWriter(fsToWrite)
            fwriter.BaseStream.Seek(0, SeekOrigin.End)
            fwriter.WriteLine(Me.txtRegName.Text)
            fwriter.WriteLine(Me.txtSIN.Text)
            fwriter.WriteLine("")
            fwriter.WriteLine("")
            fwriter.Flush()
            fwriter.Close()
            Me.Close()
        Else
            MsgBox("Invild Serial Number")
            If txtRegName.Text = "" Then
                Me.txtSIN.Focus()
            Else
                Me.txtRegName.Focus()
                SendKeys.Send("{Home}+{End}")
            End If
        End If
    End Sub

    Private Sub frm_Register_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' chkSIN must fill UserDays before the label is built.
        chkSIN()
        If UserDays = 1 Then
            lblDayLeft.Text = UserDays & " day left"
        Else
            lblDayLeft.Text = UserDays & " days left"
        End If
    End Sub

    Private Sub txtSIN_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSIN.KeyUp
        If e.KeyCode = Keys.Enter And txtRegName.Text <> "" And txtSIN.Text <> "" Then
            cmdRegister_Click(cmdRegister, New System.EventArgs)
        End If
    End Sub
End Class
