''' <summary>
''' Checks, for both Chinese languages, that every window caption, every tagged control, every menu
''' item and a set of message keys yields text containing at least one CJK ideograph. The language
''' is stored in Login.ini first. The windows are then shown in turn and their texts collected
''' before each one closes.
''' </summary>
Public Class LanguageTests
    ''' <summary>
    ''' A depth-first walk that yields each item's caption before the captions of its submenu.
    ''' </summary>
    Private Iterator Function Captions(ByVal items As Menu.MenuItemCollection) As IEnumerable(Of String)
        For Each item As MenuItem In items
            Yield item.Text
            For Each caption In Captions(item.MenuItems)
                Yield caption
            Next
        Next
    End Function

    Private Iterator Function Captions(ByVal controls As Control.ControlCollection) As IEnumerable(Of String)
        For Each item As Control In controls
            ' Only controls with a non-empty Tag are checked, since Tag holds the key that
            ' translation uses. Untagged controls are still descended into.
            If CStr(item.Tag) <> "" Then Yield item.Text
            For Each caption In Captions(item.Controls)
                Yield caption
            Next
        Next
    End Function

    <Theory>
    <InlineData("zh-CHT")>
    <InlineData("zh-CHS")>
    Public Sub EveryWindowAndMessageIsTranslated(ByVal language As String)
        Reset("alice", "secret1")
        Call New cls_IniFile(DataFile("Login.ini")).WriteItem("KcMP_Language", "Language", language)
        Dim texts As New List(Of String)
        Dim keeper As New frm_PK()
        ' As at the start: the login window takes the stored language, the others take it from there.
        currLanguage = "resEnglish"
        For Each form As Form In {New frm_Login(), New frm_ChangePwd(), New frm_Menu(), keeper, New frm_PKNew(), New frm_PKEdit(), New frm_About(), New frm_PB()}
            Shown(form)
            texts.Add(form.Text)
            texts.AddRange(Captions(form.Controls))
            If form.Menu IsNot Nothing Then texts.AddRange(Captions(form.Menu.MenuItems))
            form.Close()
        Next
        ' frm_PK's popup menu is reached neither through Controls nor through Menu, so it is
        ' collected on its own.
        texts.AddRange(Captions(keeper.ctmPopupMenu.MenuItems))
        For Each key In {"5000", "5001", "5002", "5003", "5004", "5006", "5007", "5008", "5009", "5011", "5012"}
            texts.Add(GetSingleString(Nothing, key, language))
        Next
        ' The range is the CJK Unified Ideographs block; one such character anywhere in the text
        ' is enough.
        Assert.All(texts, Sub(text) Assert.Matches("[\u4e00-\u9fff]", text))
    End Sub
End Class
