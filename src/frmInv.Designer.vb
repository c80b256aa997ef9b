<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInv
    Inherits System.Windows.Forms.Form

    'Private fields---------------------------------------------------------------
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Note: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.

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
        Me.lblUeb.Text = "Inventur"
        Me.lblUeb.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtMenge
        '
        Me.txtMenge.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.txtMenge.Location = New System.Drawing.Point(117, 158)
        Me.txtMenge.Name = "txtMenge"
        Me.txtMenge.Size = New System.Drawing.Size(193, 26)
        Me.txtMenge.TabIndex = 2
        '
        'txtTeil
        '
        Me.txtTeil.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.txtTeil.Location = New System.Drawing.Point(117, 116)
        Me.txtTeil.Name = "txtTeil"
        Me.txtTeil.Size = New System.Drawing.Size(193, 26)
        Me.txtTeil.TabIndex = 1
        '
        'txtLP
        '
        Me.txtLP.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.txtLP.Location = New System.Drawing.Point(117, 73)
        Me.txtLP.Name = "txtLP"
        Me.txtLP.Size = New System.Drawing.Size(193, 26)
        Me.txtLP.TabIndex = 0
        '
        'lblMenge
        '
        Me.lblMenge.Location = New System.Drawing.Point(28, 163)
        Me.lblMenge.Name = "lblMenge"
        Me.lblMenge.Size = New System.Drawing.Size(71, 21)
        Me.lblMenge.Text = "Menge:"
        '
        'lblTeil
        '
        Me.lblTeil.Location = New System.Drawing.Point(28, 121)
        Me.lblTeil.Name = "lblTeil"
        Me.lblTeil.Size = New System.Drawing.Size(71, 21)
        Me.lblTeil.Text = "Teil:"
        '
        'lblLP
        '
        Me.lblLP.Location = New System.Drawing.Point(28, 75)
        Me.lblLP.Name = "lblLP"
        Me.lblLP.Size = New System.Drawing.Size(83, 21)
        Me.lblLP.Text = "Lagerplatz:"
        '
        'frmInv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(322, 320)
        Me.ControlBox = False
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
        Me.Name = "frmInv"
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
End Class
