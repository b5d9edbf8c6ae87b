''' <summary>
''' Tests the trial and registration window against a trial file in the test folder; the constructor
''' sets WINDIR to that folder. The file's third line holds a date in dd-MMM,yyyy form and its
''' fourth line the days left. For example, 25 days stored five days ago shows 20, and the file is
''' then rewritten with today's date and 20.
''' </summary>
Public Class RegisterTests
    Private ReadOnly Trial As String = Path.Combine(Folder, "IUSRKMP4.dll")

    Public Sub New()
        Environment.SetEnvironmentVariable("WINDIR", Folder)
    End Sub

    <Fact>
    Public Sub EachStartCountsTheTrialDaysDown()
        File.WriteAllLines(Trial, {"", "", Format(Now.AddDays(-5), "dd-MMM,yyyy"), "25"})
        Dim register As New frm_Register()
        ' chkSIN returns False here, as the trial file holds no registration.
        Assert.False(register.chkSIN())
        Shown(register)
        ' The Cancel button must lie inside the client area.
        Assert.InRange(register.cmdCancel.Bottom, 1, register.ClientSize.Height)
        Assert.Equal("20 days left", register.lblDayLeft.Text)
        register.Close()
        Assert.Equal({"", "", Format(Now, "dd-MMM,yyyy"), "20"}, File.ReadAllLines(Trial))
    End Sub

    ''' <summary>
    ''' With no file the trial starts at 30 days. A stored 0 stays at 0. A stored date two days in
    ''' the future gives 0 even with 12 days left.
    ''' </summary>
    <Theory>
    <InlineData(Nothing, 0, "30 days left")>
    <InlineData("0", -3, "0 days left")>
    <InlineData("12", 2, "0 days left")>
    Public Sub FirstStartGivesThirtyDaysAndAnUsedUpOrTurnedBackTrialHasNone(ByVal days As String, ByVal daysAgo As Integer, ByVal shows As String)
        File.Delete(Trial)
        If days IsNot Nothing Then File.WriteAllLines(Trial, {"", "", Format(Now.AddDays(daysAgo), "dd-MMM,yyyy"), days})
        Dim register = Shown(New frm_Register())
        Assert.Equal(shows, register.lblDayLeft.Text)
        register.Close()
    End Sub

    <Fact>
    Public Sub ASerialThatDoesNotMatchIsRefused()
        File.Delete(Trial)
        Dim register = Shown(New frm_Register())
        Dim before As String = File.ReadAllText(Trial)
        register.txtRegName.Text = "Tester"
        register.txtSIN.Text = "12345"
        ' A serial that does not match is refused; the window stays open and the trial file is
        ' unchanged.
        Assert.Equal({"Invild Serial Number"}, Run(Sub() register.cmdRegister.PerformClick()))
        Assert.True(register.Visible)
        Assert.Equal(before, File.ReadAllText(Trial))
        register.Close()
    End Sub
End Class
