' Stand-in for the MediaPortal host's libraries, which no registry serves: a plain replacement
' holding only the members that brivaTix and its example host call, doing the host's part.

Namespace MediaPortal.GUI.Library

    Public Interface ISetupForm
        Function PluginName() As String
        Function Description() As String
        Function Author() As String
        Sub ShowPlugin()
        Function CanEnable() As Boolean
        Function DefaultEnabled() As Boolean
        Function HasSetup() As Boolean
        Function GetWindowId() As Integer
        Function GetHome(ByRef strButtonText As String, ByRef strButtonImage As String, ByRef strButtonImageFocus As String,
                         ByRef strPictureImage As String) As Boolean
    End Interface

    Public Class GUIControl
        Public Event RequestBringIntoView(ByVal sender As Object, ByVal e As System.Windows.RequestBringIntoViewEventArgs)
        Public Overridable Property IsVisible As Boolean
        Public Overridable Property Focused As Boolean
        Public Overridable Property Width As Integer

        Public Overridable Sub EndInit()
        End Sub
    End Class

    Public Class GUIWindow
        Inherits GUIControl

        Public Property GetID As Integer
        Public Overridable Property IsOverlayAllowed As Boolean

        Public Overridable Function Init() As Boolean
            Return True
        End Function

        Protected Friend Overridable Sub OnPageLoad()
        End Sub

        Protected Friend Overridable Sub OnPageDestroy(ByVal new_windowId As Integer)
        End Sub

        Protected Friend Overridable Sub OnClicked(ByVal controlId As Integer, ByVal control As GUIControl, ByVal actionType As Action.ActionType)
        End Sub
    End Class

    Public Class Action
        Public Enum ActionType
            ACTION_PREVIOUS_MENU = 10
        End Enum

        Public ReadOnly Property Id As ActionType

        Public Sub New(ByVal actionId As ActionType, ByVal amount1 As Single, ByVal amount2 As Single)
            Id = actionId
        End Sub
    End Class

    ''' <summary>
    ''' Hands each action a window raises on to the host, through the event NewAction.
    ''' </summary>
    Public Class GUIGraphicsContext
        Public Shared Event NewAction(ByVal action As Action)

        Public Shared Sub OnAction(ByVal action As Action)
            RaiseEvent NewAction(action)
        End Sub
    End Class

    ''' <summary>
    ''' Holds the windows the host registered, by GetID, and which of them is active.
    ''' </summary>
    Public Class GUIWindowManager
        Private Shared ReadOnly windows As New Dictionary(Of Integer, GUIWindow)
        Private Shared activeId As Integer = -1

        Public Shared ReadOnly Property ActiveWindow As Integer
            Get
                Return activeId
            End Get
        End Property

        Public Shared Sub Add(ByVal window As GUIWindow)
            windows(window.GetID) = window
        End Sub

        Public Shared Function GetWindow(ByVal windowId As Integer) As GUIWindow
            Dim window As GUIWindow = Nothing
            windows.TryGetValue(windowId, window)
            Return window
        End Function

        ''' <summary>
        ''' The window that was active gets OnPageDestroy, then the new one OnPageLoad.
        ''' </summary>
        Public Shared Sub ActivateWindow(ByVal windowId As Integer)
            Dim previous As GUIWindow = GetWindow(activeId)
            activeId = windowId
            If previous IsNot Nothing Then previous.OnPageDestroy(windowId)
            GetWindow(windowId).OnPageLoad()
        End Sub

        Public Shared Sub SendClick(ByVal controlId As Integer, ByVal control As GUIControl, ByVal actionType As Action.ActionType)
            GetWindow(activeId).OnClicked(controlId, control, actionType)
        End Sub
    End Class

End Namespace

Namespace MediaPortal.Dialogs

    ''' <summary>
    ''' Draws nothing: its one caller in brivaTix is called by nothing.
    ''' </summary>
    Public Class GUIDialogOK
        Inherits MediaPortal.GUI.Library.GUIWindow

        Public Sub SetHeading(ByVal heading As String)
        End Sub

        Public Sub SetLine(ByVal lineNumber As Integer, ByVal text As String)
        End Sub

        Public Sub DoModal(ByVal parentId As Integer)
        End Sub
    End Class

End Namespace

Namespace MediaPortal.Profile

    ''' <summary>
    ''' Entries kept by section in an XML file; each call reads the file anew, so what one instance
    ''' saves every other instance reads.
    ''' </summary>
    Public Class Settings
        Private ReadOnly fileName As String

        Public Sub New(ByVal fileName As String)
            Me.fileName = fileName
        End Sub

        ''' <summary>
        ''' An empty string where the entry is missing.
        ''' </summary>
        Public Function GetValue(ByVal section As String, ByVal entry As String) As String
            Return Find(Find(Load(), "section", section), "entry", entry).Value
        End Function

        Public Sub SetValue(ByVal section As String, ByVal entry As String, ByVal value As String)
            Dim profile As XElement = Load()
            Find(Find(profile, "section", section), "entry", entry).Value = value
            profile.Save(fileName)
        End Sub

        Private Function Load() As XElement
            Return If(File.Exists(fileName), XElement.Load(fileName), New XElement("profile"))
        End Function

        ''' <summary>
        ''' The child of that tag and name, added where it is missing.
        ''' </summary>
        Private Shared Function Find(ByVal parent As XElement, ByVal tag As String, ByVal name As String) As XElement
            Dim found As XElement = parent.Elements(tag).FirstOrDefault(Function(e) CStr(e.Attribute("name")) = name)
            If found Is Nothing Then
                found = New XElement(tag, New XAttribute("name", name))
                parent.Add(found)
            End If
            Return found
        End Function
    End Class

End Namespace

Namespace System.Windows

    ''' <summary>
    ''' WPF's event data, which Mono lacks; it carries nothing here.
    ''' </summary>
    Public Class RequestBringIntoViewEventArgs
        Inherits EventArgs
    End Class

End Namespace
