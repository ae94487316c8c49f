' Stand-in for Gizmox.WebGUI.Forms, the web GUI framework that cannot be had here. The same forms run
' as a desktop program: each control is a thin subclass of its System.Windows.Forms twin, and the
' extra members the project sets are plain properties. Events whose handlers take this framework's
' args are raised with them. The web server's part is one HttpContext with a session per thread.
Namespace Gizmox.WebGUI.Forms

    Public Enum AnchorStyles
        None = SWF.AnchorStyles.None
        Top = SWF.AnchorStyles.Top
        Bottom = SWF.AnchorStyles.Bottom
        Left = SWF.AnchorStyles.Left
        Right = SWF.AnchorStyles.Right
    End Enum

    ''' <summary>
    ''' Only Top and Bottom exist in this stub, while the library's DockStyle, like the Windows
    ''' Forms one, also has None, Left, Right and Fill.
    ''' </summary>
    Public Enum DockStyle
        Top = SWF.DockStyle.Top
        Bottom = SWF.DockStyle.Bottom
    End Enum

    Public Enum FlatStyle
        Flat = SWF.FlatStyle.Flat
    End Enum

    Public Enum BorderStyle
        FixedSingle = SWF.BorderStyle.FixedSingle
    End Enum

    Public Enum FormBorderStyle
        None = SWF.FormBorderStyle.None
        FixedToolWindow = SWF.FormBorderStyle.FixedToolWindow
    End Enum

    Public Enum FormStartPosition
        CenterScreen = SWF.FormStartPosition.CenterScreen
    End Enum

    Public Enum ScrollBars
        Vertical = SWF.ScrollBars.Vertical
    End Enum

    Public Enum DataGridViewContentAlignment
        MiddleLeft = SWF.DataGridViewContentAlignment.MiddleLeft
    End Enum

    Public Enum DataGridViewTriState
        [True] = SWF.DataGridViewTriState.True
        [False] = SWF.DataGridViewTriState.False
    End Enum

    Public Enum DataGridViewColumnHeadersHeightSizeMode
        AutoSize = SWF.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    End Enum

    Public NotInheritable Class Cursors
        Public Shared ReadOnly Hand As SWF.Cursor = SWF.Cursors.Hand
        Public Shared ReadOnly Arrow As SWF.Cursor = SWF.Cursors.Arrow
        Public Shared ReadOnly WaitCursor As SWF.Cursor = SWF.Cursors.WaitCursor
        Public Shared ReadOnly [Default] As SWF.Cursor = SWF.Cursors.Default
    End Class

    Public Structure Padding
        Private ReadOnly mobjPadding As SWF.Padding

        Public Sub New(left As Integer, top As Integer, right As Integer, bottom As Integer)
            mobjPadding = New SWF.Padding(left, top, right, bottom)
        End Sub

        Public Shared Widening Operator CType(padding As Padding) As SWF.Padding
            Return padding.mobjPadding
        End Operator
    End Structure

    Public Class BorderColor
        Public Sub New(color As Color)
            Me.Color = color
        End Sub
        Public ReadOnly Property Color As Color
    End Class

    Public Class BorderWidth
        Public Sub New(width As Integer)
            Me.Width = width
        End Sub
        Public ReadOnly Property Width As Integer
    End Class

    ''' <summary>The web server gives each request a context with the user's session: one per thread.</summary>
    Friend Module WebServer
        <ThreadStatic> Private mobjContext As HttpContext

        Friend Sub EnsureContext()
            If HttpContext.Current IsNot Nothing Then Return
            If mobjContext Is Nothing Then
                mobjContext = New HttpContext(New HttpRequest("", "http://localhost/", ""), New HttpResponse(IO.TextWriter.Null))
                SessionStateUtility.AddHttpSessionStateToContext(mobjContext, New HttpSessionStateContainer(Guid.NewGuid().ToString(),
                    New SessionStateItemCollection, New HttpStaticObjectsCollection, 20, True, HttpCookieMode.UseCookies, SessionStateMode.InProc, False))
            End If
            HttpContext.Current = mobjContext
        End Sub
    End Module

    Public NotInheritable Class Link
        ''' <summary>Opens the address with the desktop's opener.</summary>
        Public Shared Sub Open(url As String)
            ' The library opens the address in a new browser window. Here xdg-open is started with
            ' the address quoted, and nothing waits for it or checks the result.
            Process.Start("xdg-open", """" & url & """")
        End Sub
    End Class

    Public Class Control
        Inherits SWF.Control
        Public Sub UnregisterClientAction()
        End Sub
    End Class

    Public Class Form
        Inherits SWF.Form
        Public Property CustomTemplate As String
        Public Property BorderColor As BorderColor
        Public Property BorderWidth As BorderWidth
        Public Shadows Event FormClosing(sender As Object, e As FormClosingEventArgs)

        Public Sub New()
            EnsureContext()
            KeyPreview = True
        End Sub

        ''' <summary>Shows the popup without blocking, as a form shown with Show.</summary>
        Public Sub ShowPopup()
            Show()
        End Sub

        Protected Overrides Sub OnKeyDown(e As SWF.KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = SWF.Keys.Escape Then Close()
        End Sub

        Protected Overrides Sub OnFormClosing(e As SWF.FormClosingEventArgs)
            MyBase.OnFormClosing(e)
            Dim args As New FormClosingEventArgs(e.CloseReason, e.Cancel)
            RaiseEvent FormClosing(Me, args)
            e.Cancel = args.Cancel
        End Sub
    End Class

    Public Class FormClosingEventArgs
        Inherits SWF.FormClosingEventArgs
        Public Sub New(reason As SWF.CloseReason, cancel As Boolean)
            MyBase.New(reason, cancel)
        End Sub
    End Class

    Public Class UserControl
        Inherits SWF.UserControl
        Public Sub New()
            EnsureContext()
        End Sub
    End Class

    Public Class Label
        Inherits SWF.Label
        Public Property BorderColor As BorderColor
    End Class

    ''' <summary>No browser renders here: it shows the text of its Html.</summary>
    Public Class HtmlBox
        Inherits SWF.Label
        Private mstrHtml As String
        Public Property ContentType As String
        Public Property Expires As Integer

        Public Property Html As String
            Get
                Return mstrHtml
            End Get
            Set(value As String)
                mstrHtml = value
                Text = Net.WebUtility.HtmlDecode(System.Text.RegularExpressions.Regex.Replace(value, "<[^>]*>", ""))
            End Set
        End Property
    End Class

    Public Class Button
        Inherits SWF.Button
        Public Property CustomTemplate As String
    End Class

    Public Class TextBox
        Inherits SWF.TextBox
        Public Property AllowDrag As Boolean
        Public Property BorderColor As BorderColor
    End Class

    Public Class GroupBox
        Inherits SWF.GroupBox
    End Class

    Public Class Panel
        Inherits SWF.Panel
    End Class

    Public Class PictureBox
        Inherits SWF.PictureBox
        Public Property BorderColor As BorderColor
    End Class

    Public Class ListView
        Inherits SWF.ListView
    End Class

    Public Class ToolTip
        Inherits SWF.ToolTip
    End Class

    Public Class Timer
        Inherits SWF.Timer
    End Class

    Public Class LinkLabel
        Inherits SWF.LinkLabel
        Public Property ClientMode As Boolean
        Public Property Url As String
        Public Shadows Event LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

        Protected Overrides Sub OnLinkClicked(e As SWF.LinkLabelLinkClickedEventArgs)
            MyBase.OnLinkClicked(e)
            If Not String.IsNullOrEmpty(Url) Then Global.Gizmox.WebGUI.Forms.Link.Open(Url)
            RaiseEvent LinkClicked(Me, New LinkLabelLinkClickedEventArgs(e.Link))
        End Sub
    End Class

    Public Class LinkLabelLinkClickedEventArgs
        Inherits SWF.LinkLabelLinkClickedEventArgs
        Public Sub New(link As SWF.LinkLabel.Link)
            MyBase.New(link)
        End Sub
    End Class

    Public Class DataGridView
        Inherits SWF.DataGridView
        Public Property AllowDrag As Boolean
        Public Property CustomTemplate As String
        Public Shadows Event CellClick(sender As Object, e As DataGridViewCellEventArgs)

        Public Sub New()
            RowTemplate = New DataGridViewRow
        End Sub

        Protected Overrides Sub OnCellClick(e As SWF.DataGridViewCellEventArgs)
            MyBase.OnCellClick(e)
            RaiseEvent CellClick(Me, New DataGridViewCellEventArgs(e.ColumnIndex, e.RowIndex))
        End Sub

        Protected Overrides Sub OnCellFormatting(e As SWF.DataGridViewCellFormattingEventArgs)
            Dim column = TryCast(Columns(e.ColumnIndex), DataGridViewImageColumn)
            If column IsNot Nothing AndAlso e.Value Is Nothing Then e.Value = column.Image
            MyBase.OnCellFormatting(e)
        End Sub
    End Class

    Public Class DataGridViewCellEventArgs
        Inherits SWF.DataGridViewCellEventArgs
        Public Sub New(columnIndex As Integer, rowIndex As Integer)
            MyBase.New(columnIndex, rowIndex)
        End Sub
    End Class

    Public Class DataGridViewRow
        Inherits SWF.DataGridViewRow
    End Class

    Public Class DataGridViewCellStyle
        Inherits SWF.DataGridViewCellStyle
    End Class

    Public Class DataGridViewColumn
        Inherits SWF.DataGridViewColumn
        Public Sub New(cellTemplate As SWF.DataGridViewCell)
            MyBase.New(cellTemplate)
        End Sub
    End Class

    Public Class DataGridViewTextBoxColumn
        Inherits DataGridViewColumn
        Public Sub New()
            MyBase.New(New SWF.DataGridViewTextBoxCell)
        End Sub
    End Class

    Public Class DataGridViewCheckBoxColumn
        Inherits DataGridViewColumn
        Public Sub New()
            MyBase.New(New SWF.DataGridViewCheckBoxCell)
        End Sub
    End Class

    ''' <summary>Shows its image in every row.</summary>
    Public Class DataGridViewImageColumn
        Inherits DataGridViewColumn
        Public Sub New()
            MyBase.New(New SWF.DataGridViewImageCell)
        End Sub

        Public Property Image As Image
    End Class

    ''' <summary>The desktop's file dialog; the chosen file stands as the posted file.</summary>
    Public Class OpenFileDialog
        Inherits ComponentModel.Component
        Public Property Multiselect As Boolean
        Public Property Filter As String
        Public Property FileName As String
        Public ReadOnly Property Files As New List(Of Common.Resources.HttpPostedFileHandle)
        Public Event FileOk(sender As Object, e As ComponentModel.CancelEventArgs)

        Public Function ShowDialog() As SWF.DialogResult
            Using dialog As New SWF.OpenFileDialog With {.Multiselect = Multiselect, .Filter = Filter}
                Dim result = dialog.ShowDialog()
                If result = SWF.DialogResult.OK Then
                    FileName = dialog.FileName
                    Files.Clear()
                    Files.Add(New Common.Resources.HttpPostedFileHandle(IO.Path.GetFileName(dialog.FileName)))
                    RaiseEvent FileOk(Me, New ComponentModel.CancelEventArgs)
                End If
                Return result
            End Using
        End Function
    End Class

End Namespace
