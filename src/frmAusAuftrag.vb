Imports Symbol.Barcode
Imports Lagerfunktionen.PowerManagement
Imports System.Convert

''' <summary>
''' Screen for choosing an existing order or invoice number. Closing sets intFensterG to
''' intFrmAUGC after a valid or accepted number, or to intFrmAMGC on Escape.
''' </summary>
Public Class frmAusAuftrag
    Private WithEvents myPowerManager As PowerManager
    Private Event UpdateGUI As EventHandler
    ''' <summary>
    ''' This is 0 until txtAuf gets focus, then intAuftragGC. ScannerData passes it to CheckData as
    ''' the check mode.
    ''' </summary>
    Dim intKz As Integer

    Private Sub frmAusAuftrag_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'PowerManagement
        myPowerManager = New PowerManager
        myPowerManager.EnableNotifications()
        AddHandler myScanner.ScanData, AddressOf Me.ScannerData
        myScanner.StartRead()
        ' Prüfung vorbereiten
        txtAuf.Text = ""

    End Sub
    ''' <summary>
    ''' Only mode intAuftragGC validates. Any other mode skips all checks and still closes with
    ''' intFrmAUGC.
    ''' </summary>
    Private Sub CheckData(ByVal pData As String, ByVal pKz As Integer)
        Select Case pKz
            Case intAuftragGC
                ' The trimmed text is what gets shown, tested and stored.
                pData = Trim(pData)
                ' Text in die Textbox auf dem Bildschirm schreiben
                txtAuf.Text = pData
                If Not IsNumeric(pData) Then
                    MsgBox("Die Auftragsnummer ist nicht numerisch.", MsgBoxStyle.Exclamation, "Auslagerung")
                    txtAuf.Text = ""
                    txtAuf.Focus()
                    Exit Sub
                Else
                    ' The number is checked against the counter for the type chosen in frmAusMenu.
                    ' For any other type, such as "V", nothing is stored but the form still
                    ' closes.
                    If strAusTypG = "A" Then
                        ' A number is accepted only if it has already been issued, from 1 up. With
                        ' intAuftragsNrG at 120, input 118 passes and 0 and 121 are rejected.
                        ' Comparing as Double rejects values beyond the Integer range before CInt
                        ' can overflow.
                        If CDbl(pData) >= 1 And CDbl(pData) <= intAuftragsNrG Then
                            intAktAuftragsNrG = CInt(pData)
                        Else
                            MsgBox("Die Auftragsnummer ist unzulässig.", MsgBoxStyle.Exclamation, "Auslagerung")
                            txtAuf.Text = ""
                            txtAuf.Focus()
                            Exit Sub
                        End If
                    ElseIf strAusTypG = "R" Then
                        If CDbl(pData) >= 1 And CDbl(pData) <= intRechNrG Then
                            intAktRechNrG = CInt(pData)
                        Else
                            MsgBox("Die Rechnungsnummer ist unzulässig.", MsgBoxStyle.Exclamation, "Auslagerung")

                            txtAuf.Text = ""
                            txtAuf.Focus()
                            Exit Sub
                        End If
                    End If

                End If
        End Select
        ' The power manager must be released before the form closes.
        Call Ende()

        intFensterG = intFrmAUGC
        Me.Close()
    End Sub

    Private Sub Ende()
        Try
            Me.myPowerManager.Dispose()
            myScanner.StopRead()
            RemoveHandler myScanner.ScanData, AddressOf Me.ScannerData
        Catch ex As Exception
            MsgBox("Fehler in frmAusAuftrag(Ende): " & ControlChars.NewLine & "Error:" & ControlChars.NewLine & ex.Message, MsgBoxStyle.Critical, "Auslagerung")
        End Try

    End Sub
    Private Sub myPowerManager_PowerNotify(ByVal sender As Object, ByVal e As EventArgs) Handles myPowerManager.PowerNotify
        ' The notification may arrive off the UI thread, so it is marshalled before pbBatt is
        ' touched.
        Me.Invoke(New EventHandler(AddressOf myPowerManager_UpdateGUI))
    End Sub

    Private Sub myPowerManager_UpdateGUI(ByVal sender As Object, ByVal e As EventArgs)
        Dim myPowerInfo As PowerManager.PowerInfo = myPowerManager.GetNextPowerInfo()
        ' Batterie
        If myPowerInfo.Message = ToUInt32(PowerManager.PowerNotification.PBT_POWERINFOCHANGE) Then
            ' Only a percentage fits the progress bar's default 0 to 100 range; 255 means unknown.
            If myPowerInfo.BatteryLifePercent <= 100 Then pbBatt.Value = myPowerInfo.BatteryLifePercent
        ElseIf myPowerInfo.Flags = ToUInt32(PowerManager.SystemPowerState.POWER_STATE_SUSPEND) Then

        End If

    End Sub

    Private Sub ScannerData(ByVal pData As ReaderData)
        ' Auswerten
        Call CheckData(pData.Text, intKz)
    End Sub

    Private Sub txtAuf_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAuf.GotFocus
        intKz = intAuftragGC
    End Sub

    ''' <summary>
    ''' Escape leaves without a number and sets intFensterG to intFrmAMGC.
    ''' </summary>
    Private Sub frmAusAuftrag_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAuf.KeyUp
        Select Case e.KeyCode
            Case Keys.Escape
                Ende()
                intFensterG = intFrmAMGC
                Me.Close()
        End Select
    End Sub

    Private Sub txtAuf_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAuf.KeyPress
        ' Enter submits typed input through the same check as a scan.
        If e.KeyChar = modGlobals.ENTER Then
            Call CheckData(txtAuf.Text, intAuftragGC)
        End If
    End Sub

End Class
