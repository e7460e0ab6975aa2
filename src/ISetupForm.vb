#Region "References"

Imports MediaPortal.Configuration
Imports MediaPortal.GUI.Library
Imports MediaPortal.Util
Imports MediaPortal.Dialogs
Imports System.Drawing
Imports MediaPortal
Imports brivaTix.frmSetup
Imports Microsoft

#End Region

''' <summary>
''' Summary description for ISetupForm.
''' </summary>
Public Class ISetupForm
    Inherits GUIWindow
    Implements MediaPortal.GUI.Library.ISetupForm

    Dim mpSetting As MediaPortal.Profile.Settings
    Friend WithEvents timRefresh as System.Windows.Forms.Timer

    #Region "Plugin-Info"

        ''' <summary>
        ''' Information about the author
        ''' </summary>
        Function Author() As String Implements MediaPortal.GUI.Library.ISetupForm.Author
            Return "JohnDoe" + vbNewLine + "(johndoe@mail.example)"
        End Function

        ''' <summary>
        ''' Can Plugin run
        ''' </summary>
        Function CanEnable() As Boolean Implements MediaPortal.GUI.Library.ISetupForm.CanEnable
            Return True
        End Function

        ''' <summary>
        ''' Standard Enable?
        ''' </summary>
        Function DefaultEnabled() As Boolean Implements MediaPortal.GUI.Library.ISetupForm.DefaultEnabled
            Return True
        End Function

        ''' <summary>
        ''' Short Description
        ''' </summary>
        Function Description() As String Implements MediaPortal.GUI.Library.ISetupForm.Description
            Return "Web-GUI Plugin"
        End Function
        ''' <summary>
        ''' Get Plugin-Home details
        ''' </summary>
        Function GetHome(ByRef strButtonText As String, ByRef strButtonImage As String, ByRef strButtonImageFocus As String, _
                         ByRef strPictureImage As String) As Boolean Implements MediaPortal.GUI.Library.ISetupForm.GetHome
            ' The caption comes from section "brivaTix", key "HomeButtonCaption" in
            ' MediaPortal.xml. No images are set.
            strButtonText = mpSetting.GetValue("brivaTix", "HomeButtonCaption")
            strButtonImage = ""
            strButtonImageFocus = ""
            strPictureImage = ""
            Return True
        End Function

        ''' <summary>
        ''' Windows-Id ?
        ''' </summary>
        Function GetWindowId() As Integer Implements MediaPortal.GUI.Library.ISetupForm.GetWindowId
            ' The same number is assigned to GetID in New; change both together.
            Return 6789
        End Function

        ''' <summary>
        ''' Enable Setup?
        ''' </summary>
        Function HasSetup() As Boolean Implements MediaPortal.GUI.Library.ISetupForm.HasSetup
            Return True
        End Function
        ''' <summary>
        ''' Name of Plugin
        ''' </summary>
        Function PluginName() As String Implements MediaPortal.GUI.Library.ISetupForm.PluginName
            Return "brivaTix"
        End Function

    #End Region

    ''' <summary>
    ''' The getter always reports False; the setter still stores the value in the base class.
    ''' </summary>
    Public Overrides Property IsVisible() As Boolean
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
            MyBase.IsVisible = value
        End Set
    End Property

    ''' <summary>
    ''' As with IsVisible, the getter always reports False while the setter passes through.
    ''' </summary>
    Public Overrides Property Focused() As Boolean
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
            MyBase.Focused = value
        End Set
    End Property


    ''' <summary>
    ''' Loading this window at once opens the web interface, so the window never shows content
    ''' of its own.
    ''' </summary>
    Protected Overrides Sub OnPageLoad()
        ShowGUI()
    End Sub

    Public Overrides Function Init() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' The setter discards its value, so this always reports True.
    ''' </summary>
    Public Overrides Property IsOverlayAllowed() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overrides Property Width() As Integer
        Get
            Return MyBase.Width
        End Get
        Set(ByVal value As Integer)
            MyBase.Width = value
        End Set
    End Property

    Public Sub New()
        mpSetting = New MediaPortal.Profile.Settings("MediaPortal.xml")

        Me.GetID = 6789
    End Sub

    'Overriding the OnClicked function
    'Here you normally will add all your button clicks...
    Protected Overrides Sub OnClicked(ByVal controlId As Integer, ByVal control As GUIControl, ByVal actionType As Action.ActionType)
        'Now create the object we will need
        Dim action As Action

        ' Every click is handled the same way, whatever controlId or control is passed: this
        ' action is raised first, then the web interface is opened.
        action = New Action(CType(101, Action.ActionType), 0, 0)
        GUIGraphicsContext.OnAction(action)
        ShowGUI()

    End Sub

    Public Overrides Sub EndInit()
        MyBase.EndInit()
    End Sub

    Protected Overrides Sub OnPageDestroy(ByVal new_windowId As Integer)
        MyBase.OnPageDestroy(new_windowId)
    End Sub

    Private Sub myMessage(ByVal Text As String)
        Dim dlg As GUIDialogOK = CType(GUIWindowManager.GetWindow(2002), GUIDialogOK)
        dlg.SetHeading("Mein heim")
        dlg.SetLine(1, Text)
        dlg.DoModal(GUIWindowManager.ActiveWindow)
    End Sub

    Private Sub ISetupForm_RequestBringIntoView(ByVal sender As Object, ByVal e As System.Windows.RequestBringIntoViewEventArgs) Handles MyBase.RequestBringIntoView

    End Sub

    ''' <summary>
    ''' Blocks while the web window is open. Index 0 of OpenForms must exist when this runs, or
    ''' the calls on it throw.
    ''' </summary>
    Private Sub ShowGUI()
        Dim win as new WebGuiForm
        ' The first open form is minimised and the current menu left before the modal window
        ' is shown.
        System.Windows.Forms.Application.OpenForms(0).WindowState = System.Windows.Forms.FormWindowState.Minimized
        Dim action As Action = New Action(Action.ActionType.ACTION_PREVIOUS_MENU, 0, 0)
        GUIGraphicsContext.OnAction(action)
        With win
            .TopLevel = True
            ' Init points the browser at the start URL before the window is shown; ShowDialog
            ' returns only after the web window is closed, so the lines after it run once it is
            ' gone, and the closed window is disposed.
            .Init()
            .BringToFront()
            .ShowDialog()
            .Dispose()
        End With

        ' Runs after the web window has closed, restoring the first open form to visible and
        ' maximised.
        System.Windows.Forms.Application.OpenForms(0).Show()
        System.Windows.Forms.Application.OpenForms(0).WindowState = System.Windows.Forms.FormWindowState.Maximized
    End Sub

    Public Sub ShowPlugin() Implements MediaPortal.GUI.Library.ISetupForm.ShowPlugin
        ' Shown without a modal wait, so this call returns as soon as the setup window
        ' appears.
        Dim frmsetup as new frmSetup
        frmsetup.Show
    End Sub
End Class
