''' <summary>
''' Hands the records of the data file strDateiPfadG to the host: they are appended to the file of
''' the same name in the host's import folder (setting HostImportOrdner in the .config file), and
''' the local file is deleted once that has worked.
''' </summary>
Public Class frmSenden
    Private WithEvents myPowerManager As PowerManagement.PowerManager

    Private Sub frmSenden_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'PowerManagement
        myPowerManager = New PowerManagement.PowerManager
        myPowerManager.EnableNotifications()

        lblAnzahl.Text = "Datensätze: " & Datensaetze().Length
        btnSenden.Focus()
    End Sub

    ''' <summary>
    ''' The lines of the data file, one record each; none while there is no file.
    ''' </summary>
    Private Function Datensaetze() As String()
        If Dir(strDateiPfadG) = "" Then Return New String() {}
        Return IO.File.ReadAllLines(strDateiPfadG)
    End Function

    Private Sub Senden()
        Dim strSaetze() As String = Datensaetze()
        If strSaetze.Length = 0 Then
            MsgBox("Es sind keine Datensätze zu senden.", MsgBoxStyle.Information, "Senden")
        Else
            Try
                Dim strHostDatei As String = IO.Path.Combine(Configuration.ConfigurationManager.AppSettings("HostImportOrdner"), IO.Path.GetFileName(strDateiPfadG))
                IO.File.AppendAllLines(strHostDatei, strSaetze)
                ' Only once the host holds the records.
                Kill(strDateiPfadG)
                MsgBox("Es wurden " & strSaetze.Length & " Datensätze gesendet.", MsgBoxStyle.Information, "Senden")
            Catch ex As Exception
                MsgBox("Fehler in frmSenden(Senden): " & vbNewLine & "Error:" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Senden")
            End Try
        End If

        Call Ende()
        intFensterG = intFrmMEGC
        Me.Close()
    End Sub

    Private Sub Ende()
        Try
            Me.myPowerManager.Dispose()
        Catch ex As Exception
            MsgBox("Fehler in frmSenden(Ende): " & vbNewLine & "Error:" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Senden")
        End Try
    End Sub

    Private Sub myPowerManager_PowerNotify(ByVal sender As Object, ByVal e As EventArgs) Handles myPowerManager.PowerNotify
        Me.Invoke(New EventHandler(AddressOf myPowerManager_UpdateGUI))
    End Sub

    Private Sub myPowerManager_UpdateGUI(ByVal sender As Object, ByVal e As EventArgs)
        Dim myPowerInfo As PowerManagement.PowerManager.PowerInfo = myPowerManager.GetNextPowerInfo()
        ' Batterie
        If myPowerInfo.Message = Convert.ToUInt32(PowerManagement.PowerManager.PowerNotification.PBT_POWERINFOCHANGE) Then
            If myPowerInfo.BatteryLifePercent <= 100 Then pbBatt.Value = myPowerInfo.BatteryLifePercent
        End If
    End Sub

    Private Sub btnSenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSenden.Click
        Call Senden()
    End Sub

    Private Sub frmSenden_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnSenden.KeyUp
        Select Case e.KeyCode
            Case Keys.Escape
                Call Ende()
                intFensterG = intFrmMEGC
                Me.Close()
        End Select
    End Sub

End Class
