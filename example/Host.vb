' The example host: does MediaPortal's part for brivaTix and no more. Its window is the host's
' first open form, which the plug-in minimises and restores; MediaPortal.xml is read from the
' working directory.
Module Host

    Sub Main()
        AddHandler GUIGraphicsContext.NewAction, Sub(action) Console.WriteLine("action " & action.Id.ToString())

        ' The host's home window is active first, as MediaPortal's is.
        GUIWindowManager.Add(New GUIWindow())
        GUIWindowManager.ActivateWindow(0)
        Dim plugin As New brivaTix.ISetupForm()
        plugin.Init()
        GUIWindowManager.Add(plugin)

        Dim caption As String = "", image As String = "", imageFocus As String = "", picture As String = ""
        plugin.GetHome(caption, image, imageFocus, picture)

        Dim panel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown}
        panel.Controls.Add(New Label With {.AutoSize = True, .Text = plugin.PluginName() & " - " & plugin.Description()})
        panel.Controls.Add(New Label With {.AutoSize = True, .Text = plugin.Author()})
        Dim home As New Button With {.AutoSize = True, .Text = caption}
        AddHandler home.Click, Sub() GUIWindowManager.ActivateWindow(plugin.GetWindowId())
        panel.Controls.Add(home)
        If plugin.HasSetup() Then
            Dim setup As New Button With {.AutoSize = True, .Text = "Setup"}
            AddHandler setup.Click, Sub() plugin.ShowPlugin()
            panel.Controls.Add(setup)
        End If
        Dim click As New Button With {.AutoSize = True, .Text = "Click in the active window"}
        AddHandler click.Click, Sub() GUIWindowManager.SendClick(0, Nothing, 0)
        panel.Controls.Add(click)

        Dim form As New Form With {.Text = "Example host", .Width = 480, .Height = 240}
        form.Controls.Add(panel)
        Application.Run(form)
    End Sub

End Module
