' Stand-in for the frame part of Gizmox.WebGUI (AspPageBox, AspPageBase, IEvent). No browser runs in a
' desktop window, so the frame creates the page class that its Path names, loads it as a first view (not
' a postback) after the event that created the frame, and plays the page's client script: each change of
' a page control's text raises FireEvent with an event of Type "message".
Namespace Gizmox.WebGUI.Common.Interfaces
    Public Interface IEvent
        ReadOnly Property Type As String
        Default ReadOnly Property Item(name As String) As String
    End Interface
End Namespace

Namespace Gizmox.WebGUI.Forms.Hosts

    Public Class AspPageBox
        Inherits SWF.Control
        Public Property Path As String

        Protected Overridable Sub FireEvent(objEvent As Common.Interfaces.IEvent)
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            BeginInvoke(New Action(AddressOf LoadPage))
        End Sub

        Private Sub LoadPage()
            If IsDisposed Then Return
            EnsureContext()
            Dim name = IO.Path.GetFileNameWithoutExtension(Path)
            Dim page = CType(Activator.CreateInstance(Me.GetType().Assembly.GetType(Me.GetType().Namespace & "." & name)), AspPageBase)
            Dim caixa = New String(name.Where(AddressOf Char.IsDigit).ToArray())
            page.Dock = SWF.DockStyle.Fill
            Controls.Add(page)
            For Each control As SWF.Control In page.Controls
                AddHandler control.TextChanged, Sub() FireEvent(New PageEvent("message", New Dictionary(Of String, String) From {{"CaixaAtiva", caixa}, {"messagetext", control.Text}}))
            Next
        End Sub

        Private Class PageEvent
            Implements Common.Interfaces.IEvent
            Private ReadOnly mobjAttributes As Dictionary(Of String, String)

            Public Sub New(type As String, attributes As Dictionary(Of String, String))
                Me.Type = type
                mobjAttributes = attributes
            End Sub

            Public ReadOnly Property Type As String Implements Common.Interfaces.IEvent.Type

            Default Public ReadOnly Property Item(name As String) As String Implements Common.Interfaces.IEvent.Item
                Get
                    Return mobjAttributes(name)
                End Get
            End Property
        End Class
    End Class

    ''' <summary>The page: the controls it declares are created for it, as its markup would.</summary>
    Public Class AspPageBase
        Inherits SWF.UserControl
        Public Property IsPostBack As Boolean

        Public Sub New()
            For Each field In Me.GetType().GetProperties(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.DeclaredOnly)
                If GetType(SWF.Control).IsAssignableFrom(field.PropertyType) Then
                    Dim control = CType(Activator.CreateInstance(field.PropertyType), SWF.Control)
                    control.Dock = SWF.DockStyle.Fill
                    Controls.Add(control)
                    field.SetValue(Me, control)
                End If
            Next
        End Sub

        Public ReadOnly Property Session As HttpSessionState
            Get
                Return HttpContext.Current.Session
            End Get
        End Property
    End Class

End Namespace
