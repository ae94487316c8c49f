<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyOwnMessageBox
    Inherits GalmelioMais.Core.Web.FormBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Web Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Web Form Designer
    'It can be modified using the Web Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnOK = New Gizmox.WebGUI.Forms.Button()
        Me.txtMsg = New Gizmox.WebGUI.Forms.TextBox()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = Gizmox.WebGUI.Forms.AnchorStyles.Bottom
        Me.btnOK.BackColor = System.Drawing.Color.White
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(146, 147)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(40, 25)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        '
        'txtMsg
        '
        Me.txtMsg.AllowDrag = False
        Me.txtMsg.Anchor = Gizmox.WebGUI.Forms.AnchorStyles.None
        Me.txtMsg.BackColor = System.Drawing.Color.White
        Me.txtMsg.BorderColor = New Gizmox.WebGUI.Forms.BorderColor(System.Drawing.Color.DarkGray)
        Me.txtMsg.Cursor = Gizmox.WebGUI.Forms.Cursors.Arrow
        Me.txtMsg.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMsg.Location = New System.Drawing.Point(14, 15)
        Me.txtMsg.Multiline = True
        Me.txtMsg.Name = "txtMsg"
        Me.txtMsg.ReadOnly = True
        Me.txtMsg.ScrollBars = Gizmox.WebGUI.Forms.ScrollBars.Vertical
        Me.txtMsg.Size = New System.Drawing.Size(294, 122)
        Me.txtMsg.TabIndex = 7
        '
        'MyOwnMessageBox
        '
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BorderColor = New Gizmox.WebGUI.Forms.BorderColor(System.Drawing.Color.Blue)
        Me.BorderWidth = New Gizmox.WebGUI.Forms.BorderWidth(3)
        Me.Controls.Add(Me.txtMsg)
        Me.Controls.Add(Me.btnOK)
        Me.CustomTemplate = "PopUpMove"
        Me.FormBorderStyle = Gizmox.WebGUI.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Size = New System.Drawing.Size(320, 186)
        Me.StartPosition = Gizmox.WebGUI.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents btnOK As Gizmox.WebGUI.Forms.Button
    Private WithEvents txtMsg As Gizmox.WebGUI.Forms.TextBox
End Class
