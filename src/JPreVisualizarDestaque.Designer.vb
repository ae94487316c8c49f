<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JPreVisualizarDestaque
    Inherits GalmelioMais.Core.Web.FormBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.HtmlBox1 = New Gizmox.WebGUI.Forms.HtmlBox()
        Me.HtmlBox2 = New Gizmox.WebGUI.Forms.HtmlBox()
        Me.PnlFooter = New Gizmox.WebGUI.Forms.Panel()
        Me.Label1 = New Gizmox.WebGUI.Forms.Label()
        Me.PbLogoGalmelio = New Gizmox.WebGUI.Forms.PictureBox()
        Me.LblNomeSec1 = New Gizmox.WebGUI.Forms.Label()
        Me.LblTitulo1 = New Gizmox.WebGUI.Forms.Label()
        Me.LblNomeSec2 = New Gizmox.WebGUI.Forms.Label()
        Me.LblTitulo2 = New Gizmox.WebGUI.Forms.Label()
        Me.PnlFooter.SuspendLayout()
        CType(Me.PbLogoGalmelio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HtmlBox1
        '
        Me.HtmlBox1.ContentType = "text/html"
        Me.HtmlBox1.Expires = -1
        Me.HtmlBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HtmlBox1.ForeColor = System.Drawing.SystemColors.Window
        Me.HtmlBox1.Html = "<HTML></HTML>"
        Me.HtmlBox1.Location = New System.Drawing.Point(21, 75)
        Me.HtmlBox1.Name = "HtmlBox1"
        Me.HtmlBox1.Size = New System.Drawing.Size(295, 78)
        Me.HtmlBox1.TabIndex = 0
        '
        'HtmlBox2
        '
        Me.HtmlBox2.ContentType = "text/html"
        Me.HtmlBox2.Expires = -1
        Me.HtmlBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HtmlBox2.ForeColor = System.Drawing.Color.White
        Me.HtmlBox2.Html = "<HTML></HTML>"
        Me.HtmlBox2.Location = New System.Drawing.Point(373, 75)
        Me.HtmlBox2.Name = "HtmlBox2"
        Me.HtmlBox2.Size = New System.Drawing.Size(295, 78)
        Me.HtmlBox2.TabIndex = 0
        '
        'PnlFooter
        '
        Me.PnlFooter.Controls.Add(Me.Label1)
        Me.PnlFooter.Controls.Add(Me.PbLogoGalmelio)
        Me.PnlFooter.Dock = Gizmox.WebGUI.Forms.DockStyle.Bottom
        Me.PnlFooter.ForeColor = System.Drawing.Color.DarkOrange
        Me.PnlFooter.Location = New System.Drawing.Point(0, 170)
        Me.PnlFooter.Name = "PnlFooter"
        Me.PnlFooter.Size = New System.Drawing.Size(690, 30)
        Me.PnlFooter.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(147, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(386, 30)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Empresa Exemplo - Sistemas de Informação© 2015 - Todos os direitos reservados http:www.empresa-exemplo.example | geral@empresa-exemplo.example | +351 200 000 000"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PbLogoGalmelio
        '
        Me.PbLogoGalmelio.BackColor = System.Drawing.Color.Transparent
        Me.PbLogoGalmelio.Location = New System.Drawing.Point(28, 0)
        Me.PbLogoGalmelio.Name = "PbLogoGalmelio"
        Me.PbLogoGalmelio.Size = New System.Drawing.Size(100, 30)
        Me.PbLogoGalmelio.TabIndex = 0
        Me.PbLogoGalmelio.TabStop = False
        '
        'LblNomeSec1
        '
        Me.LblNomeSec1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNomeSec1.ForeColor = System.Drawing.Color.White
        Me.LblNomeSec1.Location = New System.Drawing.Point(28, 9)
        Me.LblNomeSec1.Name = "LblNomeSec1"
        Me.LblNomeSec1.Size = New System.Drawing.Size(288, 25)
        Me.LblNomeSec1.TabIndex = 4
        '
        'LblTitulo1
        '
        Me.LblTitulo1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTitulo1.ForeColor = System.Drawing.Color.White
        Me.LblTitulo1.Location = New System.Drawing.Point(28, 44)
        Me.LblTitulo1.Name = "LblTitulo1"
        Me.LblTitulo1.Size = New System.Drawing.Size(288, 24)
        Me.LblTitulo1.TabIndex = 5
        '
        'LblNomeSec2
        '
        Me.LblNomeSec2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNomeSec2.ForeColor = System.Drawing.Color.White
        Me.LblNomeSec2.Location = New System.Drawing.Point(380, 9)
        Me.LblNomeSec2.Name = "LblNomeSec2"
        Me.LblNomeSec2.Size = New System.Drawing.Size(288, 20)
        Me.LblNomeSec2.TabIndex = 6
        '
        'LblTitulo2
        '
        Me.LblTitulo2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTitulo2.ForeColor = System.Drawing.Color.White
        Me.LblTitulo2.Location = New System.Drawing.Point(380, 44)
        Me.LblTitulo2.Name = "LblTitulo2"
        Me.LblTitulo2.Size = New System.Drawing.Size(288, 20)
        Me.LblTitulo2.TabIndex = 7
        '
        'JPreVisualizarDestaque
        '
        Me.Controls.Add(Me.LblTitulo2)
        Me.Controls.Add(Me.LblNomeSec2)
        Me.Controls.Add(Me.LblTitulo1)
        Me.Controls.Add(Me.LblNomeSec1)
        Me.Controls.Add(Me.PnlFooter)
        Me.Controls.Add(Me.HtmlBox2)
        Me.Controls.Add(Me.HtmlBox1)
        Me.FormBorderStyle = Gizmox.WebGUI.Forms.FormBorderStyle.None
        Me.Size = New System.Drawing.Size(690, 200)
        Me.PnlFooter.ResumeLayout(False)
        CType(Me.PbLogoGalmelio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents HtmlBox1 As Gizmox.WebGUI.Forms.HtmlBox
    Friend WithEvents HtmlBox2 As Gizmox.WebGUI.Forms.HtmlBox
    Friend WithEvents PnlFooter As Gizmox.WebGUI.Forms.Panel
    Friend WithEvents PbLogoGalmelio As Gizmox.WebGUI.Forms.PictureBox
    Friend WithEvents Label1 As Gizmox.WebGUI.Forms.Label
    Friend WithEvents LblNomeSec1 As Gizmox.WebGUI.Forms.Label
    Friend WithEvents LblTitulo1 As Gizmox.WebGUI.Forms.Label
    Friend WithEvents LblNomeSec2 As Gizmox.WebGUI.Forms.Label
    Friend WithEvents LblTitulo2 As Gizmox.WebGUI.Forms.Label
End Class
