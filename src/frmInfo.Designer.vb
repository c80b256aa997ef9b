<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInfo
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInfo))
        Me.lblICS = New System.Windows.Forms.Label
        Me.picICS = New System.Windows.Forms.PictureBox
        Me.lblKunde = New System.Windows.Forms.Label
        Me.lblProjekt = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblStand = New System.Windows.Forms.Label
        Me.txtVersion = New System.Windows.Forms.TextBox
        Me.txtStand = New System.Windows.Forms.TextBox
        Me.lblHomepage = New System.Windows.Forms.Label
        Me.lblMail = New System.Windows.Forms.Label
        Me.lblCopyright = New System.Windows.Forms.Label
        Me.btnMenu = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblICS
        '
        Me.lblICS.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblICS.Location = New System.Drawing.Point(7, 16)
        Me.lblICS.Name = "lblICS"
        Me.lblICS.Size = New System.Drawing.Size(149, 20)
        Me.lblICS.Text = "Musterfirma GmbH"
        '
        'picICS
        '
        Me.picICS.Image = CType(resources.GetObject("picICS.Image"), System.Drawing.Image)
        Me.picICS.Location = New System.Drawing.Point(162, 3)
        Me.picICS.Name = "picICS"
        Me.picICS.Size = New System.Drawing.Size(155, 42)
        '
        'lblKunde
        '
        Me.lblKunde.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Bold)
        Me.lblKunde.Location = New System.Drawing.Point(3, 64)
        Me.lblKunde.Name = "lblKunde"
        Me.lblKunde.Size = New System.Drawing.Size(314, 28)
        Me.lblKunde.Text = "Beispielkunde"
        Me.lblKunde.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblProjekt
        '
        Me.lblProjekt.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblProjekt.Location = New System.Drawing.Point(0, 92)
        Me.lblProjekt.Name = "lblProjekt"
        Me.lblProjekt.Size = New System.Drawing.Size(317, 20)
        Me.lblProjekt.Text = "Lagerfunktionen"
        Me.lblProjekt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblVersion.Location = New System.Drawing.Point(23, 128)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(57, 19)
        Me.lblVersion.Text = "Version:"
        '
        'lblStand
        '
        Me.lblStand.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblStand.Location = New System.Drawing.Point(23, 158)
        Me.lblStand.Name = "lblStand"
        Me.lblStand.Size = New System.Drawing.Size(57, 19)
        Me.lblStand.Text = "Stand:"
        '
        'txtVersion
        '
        Me.txtVersion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVersion.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.txtVersion.Location = New System.Drawing.Point(86, 124)
        Me.txtVersion.Name = "txtVersion"
        Me.txtVersion.ReadOnly = True
        Me.txtVersion.Size = New System.Drawing.Size(145, 26)
        Me.txtVersion.TabIndex = 0
        '
        'txtStand
        '
        Me.txtStand.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStand.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.txtStand.Location = New System.Drawing.Point(86, 151)
        Me.txtStand.Name = "txtStand"
        Me.txtStand.ReadOnly = True
        Me.txtStand.Size = New System.Drawing.Size(145, 26)
        Me.txtStand.TabIndex = 1
        '
        'lblHomepage
        '
        Me.lblHomepage.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.lblHomepage.ForeColor = System.Drawing.Color.Blue
        Me.lblHomepage.Location = New System.Drawing.Point(23, 189)
        Me.lblHomepage.Name = "lblHomepage"
        Me.lblHomepage.Size = New System.Drawing.Size(282, 24)
        Me.lblHomepage.Text = "http://www.musterfirma.example"
        '
        'lblMail
        '
        Me.lblMail.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.lblMail.ForeColor = System.Drawing.Color.Blue
        Me.lblMail.Location = New System.Drawing.Point(23, 213)
        Me.lblMail.Name = "lblMail"
        Me.lblMail.Size = New System.Drawing.Size(282, 24)
        Me.lblMail.Text = "software@musterfirma.example"
        '
        'lblCopyright
        '
        Me.lblCopyright.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblCopyright.Location = New System.Drawing.Point(23, 246)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(150, 19)
        Me.lblCopyright.Text = "© 2007 Musterfirma GmbH"
        '
        'btnMenu
        '
        Me.btnMenu.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnMenu.Location = New System.Drawing.Point(10, 268)
        Me.btnMenu.Name = "btnMenu"
        Me.btnMenu.Size = New System.Drawing.Size(300, 50)
        Me.btnMenu.TabIndex = 2
        Me.btnMenu.Text = "Menü"
        '
        'frmInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(322, 320)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnMenu)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.lblMail)
        Me.Controls.Add(Me.lblHomepage)
        Me.Controls.Add(Me.txtStand)
        Me.Controls.Add(Me.txtVersion)
        Me.Controls.Add(Me.lblStand)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblProjekt)
        Me.Controls.Add(Me.lblKunde)
        Me.Controls.Add(Me.picICS)
        Me.Controls.Add(Me.lblICS)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInfo"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblICS As System.Windows.Forms.Label
    Friend WithEvents picICS As System.Windows.Forms.PictureBox
    Friend WithEvents lblKunde As System.Windows.Forms.Label
    Friend WithEvents lblProjekt As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblStand As System.Windows.Forms.Label
    Friend WithEvents txtVersion As System.Windows.Forms.TextBox
    Friend WithEvents txtStand As System.Windows.Forms.TextBox
    Friend WithEvents lblHomepage As System.Windows.Forms.Label
    Friend WithEvents lblMail As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents btnMenu As System.Windows.Forms.Button
End Class
