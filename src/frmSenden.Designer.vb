<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSenden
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
        Me.lblAnzahl = New System.Windows.Forms.Label
        Me.btnSenden = New System.Windows.Forms.Button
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
        Me.lblUeb.Text = "Senden"
        Me.lblUeb.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblAnzahl
        '
        Me.lblAnzahl.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.lblAnzahl.Location = New System.Drawing.Point(5, 100)
        Me.lblAnzahl.Name = "lblAnzahl"
        Me.lblAnzahl.Size = New System.Drawing.Size(310, 26)
        Me.lblAnzahl.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnSenden
        '
        Me.btnSenden.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnSenden.Location = New System.Drawing.Point(10, 200)
        Me.btnSenden.Name = "btnSenden"
        Me.btnSenden.Size = New System.Drawing.Size(300, 80)
        Me.btnSenden.TabIndex = 0
        Me.btnSenden.Text = "Senden"
        '
        'frmSenden
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(322, 320)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnSenden)
        Me.Controls.Add(Me.lblAnzahl)
        Me.Controls.Add(Me.pbBatt)
        Me.Controls.Add(Me.lblBatt)
        Me.Controls.Add(Me.lblUeb)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSenden"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbBatt As System.Windows.Forms.ProgressBar
    Friend WithEvents lblBatt As System.Windows.Forms.Label
    Friend WithEvents lblUeb As System.Windows.Forms.Label
    Friend WithEvents lblAnzahl As System.Windows.Forms.Label
    Friend WithEvents btnSenden As System.Windows.Forms.Button
End Class
