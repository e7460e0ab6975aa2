''' <summary>
''' Setup of the start URL and the home button caption, kept in MediaPortal.xml, section "brivaTix".
''' </summary>
Public Class frmSetup

    Dim mpSetting As New MediaPortal.Profile.Settings("MediaPortal.xml")

    ''' <summary>
    ''' Where a key is empty, My.Settings fills its box.
    ''' </summary>
    Private Sub frmSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtStartURL.Text = mpSetting.GetValue("brivaTix", "startURL")
        If txtStartURL.Text = "" Then txtStartURL.Text = My.Settings.startURL
        txtHomeButtonCaption.Text = mpSetting.GetValue("brivaTix", "HomeButtonCaption")
        If txtHomeButtonCaption.Text = "" Then txtHomeButtonCaption.Text = My.Settings.HomeButtonCaption
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        mpSetting.SetValue("brivaTix", "startURL", txtStartURL.Text)
        mpSetting.SetValue("brivaTix", "HomeButtonCaption", txtHomeButtonCaption.Text)
        Me.Close()
    End Sub
End Class
