<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAus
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
        Me.txtMenge = New System.Windows.Forms.TextBox
        Me.txtTeil = New System.Windows.Forms.TextBox
        Me.txtLP = New System.Windows.Forms.TextBox
        Me.lblMenge = New System.Windows.Forms.Label
        Me.lblTeil = New System.Windows.Forms.Label
        Me.lblLP = New System.Windows.Forms.Label
        Me.txtTyp = New System.Windows.Forms.TextBox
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
        Me.lblUeb.Location = New System.Drawing.Point(122, 10)
        Me.lblUeb.Name = "lblUeb"
        Me.lblUeb.Size = New System.Drawing.Size(100, 26)
        Me.lblUeb.Text = "Auslagern"
        '
        'txtMenge
        '
        Me.txtMenge.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.txtMenge.Location = New System.Drawing.Point(122, 160)
        Me.txtMenge.Name = "txtMenge"
        Me.txtMenge.Size = New System.Drawing.Size(188, 26)
        Me.txtMenge.TabIndex = 2
        '
        'txtTeil
        '
        Me.txtTeil.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.txtTeil.Location = New System.Drawing.Point(122, 118)
        Me.txtTeil.Name = "txtTeil"
        Me.txtTeil.Size = New System.Drawing.Size(188, 26)
        Me.txtTeil.TabIndex = 1
        '
        'txtLP
        '
        Me.txtLP.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.txtLP.Location = New System.Drawing.Point(122, 75)
        Me.txtLP.Name = "txtLP"
        Me.txtLP.Size = New System.Drawing.Size(188, 26)
        Me.txtLP.TabIndex = 0
        '
        'lblMenge
        '
        Me.lblMenge.Location = New System.Drawing.Point(33, 165)
        Me.lblMenge.Name = "lblMenge"
        Me.lblMenge.Size = New System.Drawing.Size(71, 21)
        Me.lblMenge.Text = "Menge:"
        '
        'lblTeil
        '
        Me.lblTeil.Location = New System.Drawing.Point(33, 123)
        Me.lblTeil.Name = "lblTeil"
        Me.lblTeil.Size = New System.Drawing.Size(71, 21)
        Me.lblTeil.Text = "Teil:"
        '
        'lblLP
        '
        Me.lblLP.Location = New System.Drawing.Point(33, 77)
        Me.lblLP.Name = "lblLP"
        Me.lblLP.Size = New System.Drawing.Size(83, 21)
        Me.lblLP.Text = "Lagerplatz:"
        '
        'txtTyp
        '
        Me.txtTyp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTyp.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTyp.Location = New System.Drawing.Point(220, 15)
        Me.txtTyp.Name = "txtTyp"
        Me.txtTyp.Size = New System.Drawing.Size(90, 19)
        Me.txtTyp.TabIndex = 10
        '
        'frmAus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(322, 320)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtTyp)
        Me.Controls.Add(Me.txtMenge)
        Me.Controls.Add(Me.txtTeil)
        Me.Controls.Add(Me.txtLP)
        Me.Controls.Add(Me.lblMenge)
        Me.Controls.Add(Me.lblTeil)
        Me.Controls.Add(Me.lblLP)
        Me.Controls.Add(Me.pbBatt)
        Me.Controls.Add(Me.lblBatt)
        Me.Controls.Add(Me.lblUeb)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAus"
        Me.Text = "1"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbBatt As System.Windows.Forms.ProgressBar
    Friend WithEvents lblBatt As System.Windows.Forms.Label
    Friend WithEvents lblUeb As System.Windows.Forms.Label
    Friend WithEvents txtMenge As System.Windows.Forms.TextBox
    Friend WithEvents txtTeil As System.Windows.Forms.TextBox
    Friend WithEvents txtLP As System.Windows.Forms.TextBox
    Friend WithEvents lblMenge As System.Windows.Forms.Label
    Friend WithEvents lblTeil As System.Windows.Forms.Label
    Friend WithEvents lblLP As System.Windows.Forms.Label
    Friend WithEvents txtTyp As System.Windows.Forms.TextBox
End Class
