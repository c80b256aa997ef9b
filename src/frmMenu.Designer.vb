<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmMenu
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
        Me.pbBatt = New System.Windows.Forms.ProgressBar
        Me.lblBatt = New System.Windows.Forms.Label
        Me.lblUeb = New System.Windows.Forms.Label
        Me.btnEin = New System.Windows.Forms.Button
        Me.btnAus = New System.Windows.Forms.Button
        Me.btnInv = New System.Windows.Forms.Button
        Me.btnSenden = New System.Windows.Forms.Button
        Me.btnInfo = New System.Windows.Forms.Button
        Me.btnAbmelden = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'pbBatt
        '
        Me.pbBatt.Location = New System.Drawing.Point(63, 291)
        Me.pbBatt.Name = "pbBatt"
        Me.pbBatt.Size = New System.Drawing.Size(247, 20)
        '
        'lblBatt
        '
        Me.lblBatt.Location = New System.Drawing.Point(10, 291)
        Me.lblBatt.Name = "lblBatt"
        Me.lblBatt.Size = New System.Drawing.Size(59, 20)
        Me.lblBatt.Text = "Batterie:"
        '
        'lblUeb
        '
        Me.lblUeb.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblUeb.Location = New System.Drawing.Point(5, 10)
        Me.lblUeb.Name = "lblUeb"
        Me.lblUeb.Size = New System.Drawing.Size(310, 26)
        Me.lblUeb.Text = "Hauptmenü"
        Me.lblUeb.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnEin
        '
        Me.btnEin.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnEin.Location = New System.Drawing.Point(10, 40)
        Me.btnEin.Name = "btnEin"
        Me.btnEin.Size = New System.Drawing.Size(148, 80)
        Me.btnEin.TabIndex = 0
        Me.btnEin.Text = "Einlagerung"
        '
        'btnAus
        '
        Me.btnAus.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnAus.Location = New System.Drawing.Point(10, 120)
        Me.btnAus.Name = "btnAus"
        Me.btnAus.Size = New System.Drawing.Size(148, 80)
        Me.btnAus.TabIndex = 1
        Me.btnAus.Text = "Auslagerung"
        '
        'btnInv
        '
        Me.btnInv.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnInv.Location = New System.Drawing.Point(10, 200)
        Me.btnInv.Name = "btnInv"
        Me.btnInv.Size = New System.Drawing.Size(148, 80)
        Me.btnInv.TabIndex = 2
        Me.btnInv.Text = "Inventur"
        '
        'btnSenden
        '
        Me.btnSenden.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnSenden.Location = New System.Drawing.Point(162, 40)
        Me.btnSenden.Name = "btnSenden"
        Me.btnSenden.Size = New System.Drawing.Size(148, 80)
        Me.btnSenden.TabIndex = 3
        Me.btnSenden.Text = "Senden"
        '
        'btnInfo
        '
        Me.btnInfo.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnInfo.Location = New System.Drawing.Point(162, 120)
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New System.Drawing.Size(148, 80)
        Me.btnInfo.TabIndex = 4
        Me.btnInfo.Text = "Info"
        '
        'btnAbmelden
        '
        Me.btnAbmelden.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnAbmelden.Location = New System.Drawing.Point(162, 200)
        Me.btnAbmelden.Name = "btnAbmelden"
        Me.btnAbmelden.Size = New System.Drawing.Size(148, 80)
        Me.btnAbmelden.TabIndex = 5
        Me.btnAbmelden.Text = "Abmelden"
        '
        'frmMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(322, 320)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnAbmelden)
        Me.Controls.Add(Me.btnInfo)
        Me.Controls.Add(Me.btnSenden)
        Me.Controls.Add(Me.btnInv)
        Me.Controls.Add(Me.btnAus)
        Me.Controls.Add(Me.btnEin)
        Me.Controls.Add(Me.pbBatt)
        Me.Controls.Add(Me.lblBatt)
        Me.Controls.Add(Me.lblUeb)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMenu"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbBatt As System.Windows.Forms.ProgressBar
    Friend WithEvents lblBatt As System.Windows.Forms.Label
    Friend WithEvents lblUeb As System.Windows.Forms.Label
    Friend WithEvents btnEin As System.Windows.Forms.Button
    Friend WithEvents btnAus As System.Windows.Forms.Button
    Friend WithEvents btnInv As System.Windows.Forms.Button
    Friend WithEvents btnSenden As System.Windows.Forms.Button
    Friend WithEvents btnInfo As System.Windows.Forms.Button
    Friend WithEvents btnAbmelden As System.Windows.Forms.Button
End Class
