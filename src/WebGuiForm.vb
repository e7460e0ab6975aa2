''' <summary>
''' The web interface: a browser filling the window, closed by its close box.
''' </summary>
Public Class WebGuiForm

    ''' <summary>
    ''' Points the browser at MediaPortal.xml's start URL (section "brivaTix"), or at
    ''' My.Settings.startURL where that key is empty.
    ''' </summary>
    Public Sub Init()
        Dim startURL As String = New MediaPortal.Profile.Settings("MediaPortal.xml").GetValue("brivaTix", "startURL")
        If startURL = "" Then startURL = My.Settings.startURL
        WebBrowser1.Navigate(startURL)
    End Sub
End Class
