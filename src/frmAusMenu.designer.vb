<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmAusMenu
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
        Me.btnAuftrag = New System.Windows.Forms.Button
        Me.btnRechnung = New System.Windows.Forms.Button
        Me.btnVerschrottung = New System.Windows.Forms.Button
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
        Me.lblUeb.Text = "Auslagern - Menü"
        Me.lblUeb.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnAuftrag
        '
        Me.btnAuftrag.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnAuftrag.Location = New System.Drawing.Point(10, 40)
        Me.btnAuftrag.Name = "btnAuftrag"
        Me.btnAuftrag.Size = New System.Drawing.Size(300, 80)
        Me.btnAuftrag.TabIndex = 0
        Me.btnAuftrag.Text = "Auftrag"
        '
        'btnRechnung
        '
        Me.btnRechnung.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnRechnung.Location = New System.Drawing.Point(10, 120)
        Me.btnRechnung.Name = "btnRechnung"
        Me.btnRechnung.Size = New System.Drawing.Size(300, 80)
        Me.btnRechnung.TabIndex = 1
        Me.btnRechnung.Text = "Rechnung"
        '
        'btnVerschrottung
        '
        Me.btnVerschrottung.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnVerschrottung.Location = New System.Drawing.Point(10, 200)
        Me.btnVerschrottung.Name = "btnVerschrottung"
        Me.btnVerschrottung.Size = New System.Drawing.Size(300, 80)
        Me.btnVerschrottung.TabIndex = 2
        Me.btnVerschrottung.Text = "Verschrottung"
        '
        'frmAusMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(322, 320)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnVerschrottung)
        Me.Controls.Add(Me.btnRechnung)
        Me.Controls.Add(Me.btnAuftrag)
        Me.Controls.Add(Me.pbBatt)
        Me.Controls.Add(Me.lblBatt)
        Me.Controls.Add(Me.lblUeb)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAusMenu"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbBatt As System.Windows.Forms.ProgressBar
    Friend WithEvents lblBatt As System.Windows.Forms.Label
    Friend WithEvents lblUeb As System.Windows.Forms.Label
    Friend WithEvents btnAuftrag As System.Windows.Forms.Button
    Friend WithEvents btnRechnung As System.Windows.Forms.Button
    Friend WithEvents btnVerschrottung As System.Windows.Forms.Button
End Class
