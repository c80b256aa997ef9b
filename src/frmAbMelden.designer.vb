<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbMelden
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
        Me.lblUeb = New System.Windows.Forms.Label
        Me.lblPasswort = New System.Windows.Forms.Label
        Me.txtPasswort = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'lblUeb
        '
        Me.lblUeb.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblUeb.Location = New System.Drawing.Point(9, 11)
        Me.lblUeb.Name = "lblUeb"
        Me.lblUeb.Size = New System.Drawing.Size(310, 26)
        Me.lblUeb.Text = "Abmelden"
        Me.lblUeb.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPasswort
        '
        Me.lblPasswort.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.lblPasswort.Location = New System.Drawing.Point(34, 109)
        Me.lblPasswort.Name = "lblPasswort"
        Me.lblPasswort.Size = New System.Drawing.Size(250, 34)
        Me.lblPasswort.Text = "Bitte geben Sie das Passwort ein:"
        '
        'txtPasswort
        '
        Me.txtPasswort.Location = New System.Drawing.Point(62, 146)
        Me.txtPasswort.Name = "txtPasswort"
        Me.txtPasswort.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPasswort.Size = New System.Drawing.Size(185, 23)
        Me.txtPasswort.TabIndex = 8
        '
        'frmAbMelden
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(322, 320)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtPasswort)
        Me.Controls.Add(Me.lblPasswort)
        Me.Controls.Add(Me.lblUeb)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbMelden"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblUeb As System.Windows.Forms.Label
    Friend WithEvents lblPasswort As System.Windows.Forms.Label
    Friend WithEvents txtPasswort As System.Windows.Forms.TextBox
End Class
