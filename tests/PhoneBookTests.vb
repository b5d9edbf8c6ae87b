''' <summary>
''' Exercises frm_PB against alice's database: adding, selecting, saving under a new name, deleting
''' and refusing an entry without a name. The tests check both the list box and the rows read
''' straight from PhoneBook, and Entries joins each row as Name|Phone|Address, ordered by name.
''' </summary>
Public Class PhoneBookTests
    Private Function Entries() As List(Of String)
        Dim found As New List(Of String)
        ReadData(DataFile("alice.mdb"), "SELECT * FROM PhoneBook ORDER BY Name")
        Do While Rd.Read()
            found.Add(Rd("Name") & "|" & Rd("Phone") & "|" & Rd("Address"))
        Loop
        CloseDatabase()
        Return found
    End Function

    Private Sub Enter(ByVal book As frm_PB, ByVal name As String, ByVal phone As String, ByVal address As String)
        book.txtName.Text = name
        book.txtPhone.Text = phone
        book.txtAddress.Text = address
    End Sub

    <Fact>
    Public Sub EntriesAreAddedChangedAndDeleted()
        Reset("alice", "secret1")
        Dim book = Shown(New frm_PB())
        Enter(book, "Zoe", "555-0100", "1 Main St")
        book.cmdAdd.PerformClick()
        Enter(book, "Adam", "555-0199", "")
        book.cmdAdd.PerformClick()
        ' Zoe was added first, but the list shows Adam first.
        Assert.Equal({"Adam", "Zoe"}, book.lstName.Items.Cast(Of String))

        book.lstName.SelectedItem = "Zoe"
        Assert.Equal({"Zoe", "555-0100", "1 Main St"}, {book.txtName.Text, book.txtPhone.Text, book.txtAddress.Text})
        Enter(book, "Zoey", "555-0101", "2 Main St")
        ' Save acts on the selected Zoe row, so that row becomes Zoey and no new row is added.
        ' Adam's empty address reads back as an empty field.
        book.cmdSave.PerformClick()
        Assert.Equal({"Adam|555-0199|", "Zoey|555-0101|2 Main St"}, Entries())

        book.lstName.SelectedItem = "Adam"
        Assert.Equal({"Are you sure delete?"}, Run(Sub() book.cmdDelete.PerformClick(), MsgBoxResult.Yes))
        Assert.Equal({"Zoey"}, book.lstName.Items.Cast(Of String))
        Assert.Equal({"Zoey|555-0101|2 Main St"}, Entries())
        book.Close()
        ' Closing the phone book sets iState back to the menu.
        Assert.Equal("frm_Menu", iState)
    End Sub

    <Fact>
    Public Sub AnEntryWithoutANameIsRefused()
        Reset("alice", "secret1")
        Dim book = Shown(New frm_PB())
        Enter(book, "", "555-0100", "")
        ' A missing name shows the message and writes nothing.
        Assert.Equal({"Please enter the name"}, Run(Sub() book.cmdAdd.PerformClick()))
        Assert.Empty(Entries())
        book.Close()
    End Sub
End Class
