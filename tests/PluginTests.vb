''' <summary>
''' Tests of what the README says the plug-in does, through the plug-in registered as the example host registers it.
''' Each test starts in a new working directory, so MediaPortal.xml is missing there.
''' </summary>
Public Class PluginTests
    Implements IDisposable

    Private ReadOnly plugin As New brivaTix.ISetupForm()
    Private ReadOnly actions As New List(Of String)

    Public Sub New()
        Directory.SetCurrentDirectory(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName)
        plugin.Init()
        GUIWindowManager.Add(plugin)
        AddHandler GUIGraphicsContext.NewAction, AddressOf Record
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler GUIGraphicsContext.NewAction, AddressOf Record
    End Sub

    ''' <summary>
    ''' Each action with the state the first open form, the host's, was asked for by then.
    ''' </summary>
    Private Sub Record(ByVal action As MediaPortal.GUI.Library.Action)
        actions.Add(action.Id.ToString() & " " & AskedState(Application.OpenForms(0)).ToString())
    End Sub

    ''' <summary>
    ''' Mono reads a shown form's WindowState back from the window manager, and Xvfb runs none:
    ''' this is the state last asked of the form.
    ''' </summary>
    Private Shared Function AskedState(ByVal form As Form) As FormWindowState
        Return CType(GetType(Form).GetField("window_state", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form), FormWindowState)
    End Function

    Private Function HomeCaption() As String
        Dim caption As String = Nothing, image As String = Nothing, imageFocus As String = Nothing, picture As String = Nothing
        Assert.True(plugin.GetHome(caption, image, imageFocus, picture))
        Return caption
    End Function

    <Fact>
    Public Sub RegisteredUnderItsWindowIdWithTheCaptionOfMediaPortalXml()
        Assert.Same(plugin, GUIWindowManager.GetWindow(plugin.GetWindowId()))
        Assert.Equal("", HomeCaption())
        File.WriteAllText("MediaPortal.xml", "<profile><section name=""brivaTix""><entry name=""HomeButtonCaption"">Web</entry></section></profile>")
        Assert.Equal("Web", HomeCaption())
    End Sub

    <Fact>
    Public Sub SetupShowsMySettingsThenSavesBothKeys()
        plugin.ShowPlugin()
        Application.OpenForms("frmSetup").Close()
        Assert.False(File.Exists("MediaPortal.xml"))
        plugin.ShowPlugin()
        Dim setup As Form = Application.OpenForms("frmSetup")
        Assert.Equal("http://www.webportal.example/mp", setup.Controls("txtStartURL").Text)
        Assert.Equal("mpHomecontrol", setup.Controls("txtHomeButtonCaption").Text)
        setup.Controls("txtStartURL").Text = "http://localhost/"
        setup.Controls("txtHomeButtonCaption").Text = "Web"
        CType(setup.Controls("btnSave"), Button).PerformClick()
        Assert.Null(Application.OpenForms("frmSetup"))
        Assert.Equal("http://localhost/", New MediaPortal.Profile.Settings("MediaPortal.xml").GetValue("brivaTix", "startURL"))
        Assert.Equal("Web", HomeCaption())
        plugin.ShowPlugin()
        setup = Application.OpenForms("frmSetup")
        Assert.Equal("http://localhost/", setup.Controls("txtStartURL").Text)
        setup.Close()
    End Sub

    ''' <summary>
    ''' Runs start with a host form open as the first open form; a timer closes the web window and
    ''' tells whether it was modal and what actions were raised before. The host ends maximised.
    ''' </summary>
    Private Function WebWindowFrom(ByVal start As System.Action) As String
        Dim seen As String = Nothing
        Using host As New Form(), timer As New Timer With {.Interval = 300}
            host.Show()
            AddHandler timer.Tick, Sub()
                                       timer.Stop()
                                       Dim web As Form = Application.OpenForms("WebGuiForm")
                                       seen = web.Modal & ": " & String.Join(", ", actions)
                                       web.Close()
                                   End Sub
            timer.Start()
            start()
            Assert.Equal(FormWindowState.Maximized, AskedState(host))
        End Using
        Return seen
    End Function

    <Fact>
    Public Sub ActivatingTheWindowShowsTheWebWindowOverTheMinimisedHost()
        Assert.Equal("True: ACTION_PREVIOUS_MENU Minimized", WebWindowFrom(Sub() GUIWindowManager.ActivateWindow(6789)))
    End Sub

    <Fact>
    Public Sub AClickRaisesAction101ThenShowsTheWebWindow()
        WebWindowFrom(Sub() GUIWindowManager.ActivateWindow(6789))
        actions.Clear()
        Assert.Equal("True: 101 Normal, ACTION_PREVIOUS_MENU Minimized", WebWindowFrom(Sub() GUIWindowManager.SendClick(0, Nothing, 0)))
    End Sub
End Class
