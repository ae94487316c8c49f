<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JNomeSeccao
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
        Me.lblNome = New Gizmox.WebGUI.Forms.Label()
        Me.txtNome = New Gizmox.WebGUI.Forms.TextBox()
        Me.btGravar = New Gizmox.WebGUI.Forms.Button()
        Me.SuspendLayout()
        '
        'lblNome
        '
        Me.lblNome.Location = New System.Drawing.Point(14, 15)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(290, 15)
        Me.lblNome.TabIndex = 0
        Me.lblNome.Text = "Nome da secção:"
        '
        'txtNome
        '
        Me.txtNome.BorderColor = New Gizmox.WebGUI.Forms.BorderColor(System.Drawing.Color.DarkGray)
        Me.txtNome.Location = New System.Drawing.Point(14, 35)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(290, 20)
        Me.txtNome.TabIndex = 1
        '
        'btGravar
        '
        Me.btGravar.BackColor = System.Drawing.Color.White
        Me.btGravar.Location = New System.Drawing.Point(254, 65)
        Me.btGravar.Name = "btGravar"
        Me.btGravar.Size = New System.Drawing.Size(50, 25)
        Me.btGravar.TabIndex = 2
        Me.btGravar.Text = "OK"
        '
        'JNomeSeccao
        '
        Me.AcceptButton = Me.btGravar
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Controls.Add(Me.btGravar)
        Me.Controls.Add(Me.txtNome)
        Me.Controls.Add(Me.lblNome)
        Me.FormBorderStyle = Gizmox.WebGUI.Forms.FormBorderStyle.FixedToolWindow
        Me.Size = New System.Drawing.Size(320, 130)
        Me.StartPosition = Gizmox.WebGUI.Forms.FormStartPosition.CenterScreen
        Me.Text = "Definir Nome da Secção"
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents lblNome As Gizmox.WebGUI.Forms.Label
    Private WithEvents txtNome As Gizmox.WebGUI.Forms.TextBox
    Private WithEvents btGravar As Gizmox.WebGUI.Forms.Button
End Class
