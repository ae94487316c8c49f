' Stand-in for the maker's core library, GalmelioMais.Core: only what the project calls.
Namespace GalmelioMais.Core

    Public Enum DownloadContentType
        Pdf
    End Enum

    Public NotInheritable Class Utils
        ''' <summary>The program's folder, ending in a separator.</summary>
        Public Shared Function GetPhysicalWebPath(control As SWF.Control) As String
            Dim folder = AppDomain.CurrentDomain.BaseDirectory
            Return If(folder.EndsWith(IO.Path.DirectorySeparatorChar), folder, folder & IO.Path.DirectorySeparatorChar)
        End Function
    End Class

    Public Module Extensions
        ''' <summary>The value's Description attribute, or its name when it has none.</summary>
        <Runtime.CompilerServices.Extension>
        Public Function GetDescription(value As [Enum]) As String
            Dim description = CType(Attribute.GetCustomAttribute(value.GetType().GetField(value.ToString()), GetType(ComponentModel.DescriptionAttribute)), ComponentModel.DescriptionAttribute)
            Return If(description Is Nothing, value.ToString(), description.Description)
        End Function

        ''' <summary>An independent copy, made by serializing.</summary>
        <Runtime.CompilerServices.Extension>
        Public Function DeepClone(Of T)(value As T) As T
            Dim formatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            Using stream As New IO.MemoryStream
                formatter.Serialize(stream, value)
                stream.Position = 0
                Return CType(formatter.Deserialize(stream), T)
            End Using
        End Function
    End Module

    ''' <summary>
    ''' Marks a section as changed: a change in a watched control, or IsInEditMode set to True, shows on
    ''' the warning control while warnings are enabled.
    ''' </summary>
    Public Class WarningOnDirty
        Private mobjWarningControl As Gizmox.WebGUI.Forms.Button
        Private mstrOriginalTemplate As String
        Private mobjOriginalBackColor As Color
        Private mblnEnabled As Boolean = True
        Private mblnEditMode As Boolean

        Public Sub SetWarningControl(control As Gizmox.WebGUI.Forms.Button)
            mobjWarningControl = control
            mstrOriginalTemplate = control.CustomTemplate
            mobjOriginalBackColor = control.BackColor
        End Sub

        Public Sub SetControlsToHandlerWhenDirty(ParamArray controls As SWF.Control())
            For Each control In controls
                AddHandler control.TextChanged, Sub() If control.Focused Then IsInEditMode = True
            Next
        End Sub

        Public Sub SetWarningsToEnableTo(enabled As Boolean)
            mblnEnabled = enabled
        End Sub

        Public Sub SetOriginalWarningControlTemplate()
            mblnEditMode = False
            mobjWarningControl.CustomTemplate = mstrOriginalTemplate
            mobjWarningControl.BackColor = mobjOriginalBackColor
        End Sub

        Public Property IsInEditMode As Boolean
            Get
                Return mblnEditMode
            End Get
            Set(value As Boolean)
                If value AndAlso Not mblnEnabled Then Return
                mblnEditMode = value
                If value Then
                    mobjWarningControl.CustomTemplate = "Dirty"
                    mobjWarningControl.BackColor = Color.Orange
                End If
            End Set
        End Property
    End Class

End Namespace

Namespace GalmelioMais.Core.Web

    Public Class FormBase
        Inherits Gizmox.WebGUI.Forms.Form
    End Class

    Public Class UserControlBase
        Inherits Gizmox.WebGUI.Forms.UserControl

        Public ReadOnly Property Session As HttpSessionState
            Get
                Return HttpContext.Current.Session
            End Get
        End Property

        ''' <summary>Hands the file to the user: the desktop's opener opens it.</summary>
        Public Sub SendFile(path As String, fileName As String, contentType As DownloadContentType)
            Gizmox.WebGUI.Forms.Link.Open(path)
        End Sub
    End Class

End Namespace

Namespace GalmelioMais.Core.Web.Style
    Public NotInheritable Class Styler
        ''' <summary>Applies the web theme; there is none on the desktop.</summary>
        Public Shared Sub ForceApply(control As SWF.Control)
        End Sub
    End Class
End Namespace
