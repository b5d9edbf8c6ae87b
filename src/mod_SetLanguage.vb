Imports System.Globalization
Module mod_SetLanguage

    ''' <summary>
    ''' Sets the Text of each direct child of the form whose Tag holds a resource key, looking the
    ''' key up for the culture named by resLanguage, e.g. "en-US"; controls nested inside containers
    ''' are not visited.
    ''' </summary>
    Public Sub SetLanguage(ByVal frm As Form, ByVal resLanguage As String)
        Dim resMan As System.Resources.ResourceManager
        Dim resCtrl As Control
        Dim resCulInfo As CultureInfo

        ' Loads MyResource.<culture>.resources from the Language folder beside the executable,
        ' falling back to MyResource.resources when no file exists for that culture.
        resMan = resources.ResourceManager.CreateFileBasedResourceManager("MyResource", _
                 Application.StartupPath & "\Language", Nothing)

        resCulInfo = New System.Globalization.CultureInfo(resLanguage)

        For Each resCtrl In frm.Controls
            ' CStr of an unset Tag (Nothing) gives an empty string, so untagged controls keep
            ' their current text.
            If CStr(resCtrl.Tag) <> "" Then
                resCtrl.Text = resMan.GetString(resCtrl.Tag, resCulInfo)
            End If
        Next
        ' The manager is created afresh on every call; this releases the resource files it opened.
        resMan.ReleaseAllResources()

        frm.Refresh()
    End Sub

    ''' <summary>
    ''' Same lookup as the form overload, applied to the controls directly inside a GroupBox.
    ''' </summary>
    Public Sub SetLanguage(ByVal grb As GroupBox, ByVal resLanguage As String)
        Dim resMan As System.Resources.ResourceManager
        Dim resCtrl As Control
        Dim resCulInfo As CultureInfo

        resMan = resources.ResourceManager.CreateFileBasedResourceManager("MyResource", _
                 Application.StartupPath & "\Language", Nothing)

        resCulInfo = New System.Globalization.CultureInfo(resLanguage)

        For Each resCtrl In grb.Controls
            If CStr(resCtrl.Tag) <> "" Then
                resCtrl.Text = resMan.GetString(resCtrl.Tag, resCulInfo)
            End If
        Next
        resMan.ReleaseAllResources()

        grb.Refresh()
    End Sub


    ''' <summary>
    ''' Translates one control by its Tag, without the empty-Tag check used by the other overloads.
    ''' </summary>
    Public Sub SetLanguageSingle(ByVal frm As Form, ByVal ctl As Control, ByVal resLanguage As String)

        Dim resMan As System.Resources.ResourceManager
        Dim resCulInfo As CultureInfo

        resMan = resources.ResourceManager.CreateFileBasedResourceManager("MyResource", _
                 Application.StartupPath & "\Language", Nothing)

        resCulInfo = New System.Globalization.CultureInfo(resLanguage)

        ctl.Text = resMan.GetString(ctl.Tag, resCulInfo)
        resMan.ReleaseAllResources()
        frm.Refresh()

    End Sub

    ''' <summary>
    ''' Returns the string stored under key numb for culture resLanguage, loaded from the same
    ''' folder and base name as SetLanguage.
    ''' </summary>
    Public Function GetSingleString(ByVal frm As Form, ByVal numb As String, ByVal resLanguage As String) As String

        Dim resMan As System.Resources.ResourceManager
        Dim resSlg As String
        Dim resCulInfo As CultureInfo

        resMan = resources.ResourceManager.CreateFileBasedResourceManager("MyResource", _
                 Application.StartupPath & "\Language", Nothing)

        resCulInfo = New System.Globalization.CultureInfo(resLanguage)

        resSlg = resMan.GetString(numb, resCulInfo)
        resMan.ReleaseAllResources()

        GetSingleString = resSlg

    End Function

End Module
