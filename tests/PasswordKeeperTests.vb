Imports System.Diagnostics
Imports System.Reflection
Imports System.Threading

Public Class PasswordKeeperTests
    ''' <summary>
    ''' Path of alice's database, rebuilt for every test.
    ''' </summary>
    Private ReadOnly Database As String

    ''' <summary>
    ''' Values go in the column order group, title, user name, password, link, memo, as the asserts
    ''' read them back. Two records share the title "Bob's mail" in different groups, and the
    ''' apostrophe is doubled inside the SQL literal.
    ''' </summary>
    Public Sub New()
        Reset("alice", "secret1")
        Database = DataFile("alice.mdb")
        RunSQL(Database, "INSERT INTO PasswordKeeper VALUES ('Mail', 'Bob''s mail', 'bob', 'pw1', 'http://mail.example', 'memo')")
        RunSQL(Database, "INSERT INTO PasswordKeeper VALUES ('Web', 'Forum', 'me', 'pw2', 'http://forum.example', '')")
        RunSQL(Database, "INSERT INTO PasswordKeeper VALUES ('Web', 'Bob''s mail', 'x', 'a+b', 'http://x.example', '')")
        CloseDatabase()
    End Sub

    Private Function Titles() As List(Of String)
        Dim found As New List(Of String)
        ReadData(Database, "SELECT Title FROM PasswordKeeper ORDER BY Title")
        Do While Rd.Read()
            found.Add(Rd("Title"))
        Loop
        CloseDatabase()
        Return found
    End Function

    Private Function Tree(ByVal keeper As frm_PK) As String()
        ' Each group becomes "group:title,title". The group texts carry the leading space that the
        ' tree shows.
        Return keeper.trvGroupName.Nodes.Cast(Of TreeNode).Select(Function(group) group.Text & ":" & String.Join(",", group.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))).ToArray()
    End Function

    ''' <summary>Frm_PK shown, with the record that has this title selected.</summary>
    Private Function Keeper(ByVal title As String) As frm_PK
        Dim form = Shown(New frm_PK())
        ' Takes the first node with that title, searching group by group. For "Bob's mail" this is
        ' the one under Mail, because Mail comes before Web.
        form.trvGroupName.SelectedNode = form.trvGroupName.Nodes.Cast(Of TreeNode).SelectMany(Function(group) group.Nodes.Cast(Of TreeNode)).First(Function(n) n.Text = title)
        Return form
    End Function

    <Fact>
    Public Sub TreeShowsTheGroupsWithTheirTitlesAndASelectedRecord()
        Dim form = Keeper("Bob's mail")
        ' Both the groups and the titles within a group come out sorted.
        Assert.Equal({" Mail:Bob's mail", " Web:Bob's mail,Forum"}, Tree(form))
        Assert.Equal({"Bob's mail", "bob", "pw1", "http://mail.example", "memo"}, {form.lblTitle.Text, form.txtUserName.Text, form.txtUserPwd.Text, form.llbLink.Text, form.txtMemo.Text})
        ' The second "Bob's mail", under Web, shows its own user name "x", so records with the
        ' same title are kept apart by their group.
        form.trvGroupName.SelectedNode = form.trvGroupName.Nodes(1).Nodes(0)
        Assert.Equal({"Bob's mail", "x"}, {form.lblTitle.Text, form.txtUserName.Text})
        Assert.Equal("*"c, form.txtUserPwd.PasswordChar)
        form.Close()
    End Sub

    <Fact>
    Public Sub NewRecordsAreCountedAndShowInTheTreeWhenTheDialogCloses()
        Dim form = Shown(New frm_PK())
        Dim status As String = Nothing
        Dim messages = Run(Sub() form.mnuiNew.PerformClick(), onDialog:=
            Sub(f)
                Dim add = Sub(values As String())
                              Dim fields = {"cboGroupName", "txtTitle", "txtUserName", "txtUserPwd", "txtLink"}
                              For i As Integer = 0 To 4
                                  f.Controls(fields(i)).Text = values(i)
                              Next
                              DirectCast(f, frm_PKNew).cmdAdd.PerformClick()
                          End Sub
                ' The empty group is refused with a message, and the next two rows are added,
                ' which makes the count 2. Bank appears in the tree only after the dialog closes.
                add({"", "Work", "w", "p'w", "http://work.example"})
                add({"Mail", "Work", "w", "p'w", "http://work.example"})
                add({"Bank", "Savings", "me", "pw3", "http://bank.example"})
                status = DirectCast(f, frm_PKNew).lblStatus.Text
                f.Close()
            End Sub)
        Assert.Equal({"Please enter the group name"}, messages)
        Assert.Equal("Record added: 2", status)
        Assert.Equal({" Bank:Savings", " Mail:Bob's mail,Work", " Web:Bob's mail,Forum"}, Tree(form))
        form.Close()
    End Sub

    <Fact>
    Public Sub EditIsSavedOnlyAfterAChange()
        Dim form = Keeper("Bob's mail")
        ' Starting from True makes the assert prove that Save was disabled when the dialog opened.
        Dim savedBefore As Boolean = True
        Run(Sub() form.mnuiEdit.PerformClick(), onDialog:=
            Sub(f)
                Dim edit = DirectCast(f, frm_PKEdit)
                savedBefore = edit.cmdSave.Enabled
                ' Both edits end up stored: the title shows in Titles and the memo shows when the
                ' record is selected again.
                edit.txtTitle.Text = "Bob's new mail"
                edit.cmdSave.PerformClick()
                edit.txtMemo.Text = "new memo"
                edit.cmdSave.PerformClick()
                edit.Close()
            End Sub)
        Assert.False(savedBefore)
        Assert.Equal({"Bob's mail", "Bob's new mail", "Forum"}, Titles())
        ' Only the Mail record was renamed; the Web record with the old title is untouched.
        Assert.Equal({" Mail:Bob's new mail", " Web:Bob's mail,Forum"}, Tree(form))
        form.trvGroupName.SelectedNode = form.trvGroupName.Nodes(0).Nodes(0)
        Assert.Equal("new memo", form.txtMemo.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheRecordAfterYes()
        Dim form = Keeper("Bob's mail")
        ' Yes removes only the selected Mail record, and the same title under Web stays.
        Assert.Equal({"Are you sure delete?"}, Run(Sub() form.mnuiDelete.PerformClick(), MsgBoxResult.Yes))
        Assert.Equal({"Bob's mail", "Forum"}, Titles())
        Assert.Equal({" Web:Bob's mail,Forum"}, Tree(form))
        form.Close()
    End Sub

    <Fact>
    Public Sub UnMaskShowsThePasswordAndMaskHidesItAgain()
        Dim form = Keeper("Forum")
        form.cmdMask.PerformClick()
        ' ChrW(0) means no mask character. The button caption alternates between &Mask and
        ' &UnMask.
        Assert.Equal(ChrW(0), form.txtUserPwd.PasswordChar)
        Assert.Equal("&Mask", form.cmdMask.Text)
        form.cmdMask.PerformClick()
        Assert.Equal("*"c, form.txtUserPwd.PasswordChar)
        Assert.Equal("&UnMask", form.cmdMask.Text)
        form.Close()
    End Sub

    ''' <summary>The addresses the browser stand-in was asked to open while act ran.</summary>
    Private Function Opened(ByVal act As Action) As String()
        ' The log file is named through IEXPLORE_LOG. The log is polled every 100 ms for up to
        ' 5000 ms, then given 200 ms more for late lines, and duplicate lines are dropped.
        Dim log As String = Path.GetTempFileName()
        Environment.SetEnvironmentVariable("IEXPLORE_LOG", log)
        act()
        Dim waited As Integer = 0
        Do While New FileInfo(log).Length = 0 AndAlso waited < 5000
            Thread.Sleep(100)
            waited += 100
        Loop
        Thread.Sleep(200)
        Return File.ReadAllLines(log).Distinct().ToArray()
    End Function

    <Fact>
    Public Sub ClickingTheLinkOpensItInTheBrowser()
        Dim form = Keeper("Forum")
        ' OnLinkClicked is not public, so it is called by reflection with the label's first link
        ' to raise LinkClicked as a real click would.
        Dim click = GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance)
        Assert.Equal({"http://forum.example"}, Opened(Sub() click.Invoke(form.llbLink, {New LinkLabelLinkClickedEventArgs(form.llbLink.Links(0))})))
        form.Close()
    End Sub

    <Fact>
    Public Sub F9OpensTheLinkOfTheSelectedRecord()
        Dim form = Keeper("Forum")
        Assert.Equal({"http://forum.example"}, Opened(
            Sub()
                ' xdotool sends a real F9 press, and messages are pumped for about 600 ms (12 ×
                ' 50). The key is released in Finally, so a failing test does not leave it held
                ' down.
                Process.Start("xdotool", "keydown F9").WaitForExit()
                Try
                    For i As Integer = 1 To 12
                        Application.DoEvents()
                        Thread.Sleep(50)
                    Next
                Finally
                    Process.Start("xdotool", "keyup F9").WaitForExit()
                End Try
            End Sub))
        form.Close()
    End Sub
End Class
