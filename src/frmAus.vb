Imports Symbol.Barcode

Public Class frmAus

    Private WithEvents myPowerManager As PowerManagement.PowerManager
    Private Event UpdateGUI As EventHandler
    Private intKz As Integer

    Private Sub frmAus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Wird beim Laden der Form ausgeführt
        Try

            myPowerManager = New PowerManagement.PowerManager
            myPowerManager.EnableNotifications()

            ' Scanner-Event anmelden
            AddHandler myScanner.ScanData, AddressOf Me.ScannerData
            ' Scanner starten
            myScanner.StartRead()

        Catch ex As Exception

            MsgBox("Fehler in frmAus(Load): " + vbCrLf +
            "Error:" + vbCrLf +
            ex.Message, MsgBoxStyle.Critical, "Auslagerung")

        End Try

        If strAusTypG = "A" Then txtTyp.Text = "Auftrag"
        If strAusTypG = "R" Then txtTyp.Text = "Rechnung"
        If strAusTypG = "V" Then txtTyp.Text = "Verschrottung"
        txtLP.Text = ""
        txtTeil.Text = ""
        txtMenge.Text = ""
        ' Focusing the location field also sets intKz to intLPGC, so the first scan is read as
        ' a location.
        txtLP.Focus()


    End Sub


    Private Sub CheckData(ByVal pData As String, ByVal pKz As Integer)

        Select Case pKz
            Case intLPGC 'Lagerplatz
                pData = Trim(pData)
                txtLP.Text = pData
                ' Only a trimmed length of 10 to 12 is accepted. The quantity case relies on the same
                ' range.
                If pData.Length < 10 Or pData.Length > 12 Then
                    MsgBox("Der Lagerplatz ist falsch.", MsgBoxStyle.Exclamation, "Auslagerung")
                    txtLP.Text = ""
                    txtLP.Focus()
                Else
                    txtTeil.Focus()
                End If
            ' A scan landing in the quantity field is sorted by length. A location is 10 to 12
            ' characters and a part number 13 to 17, so the two never overlap. Five characters or
            ' fewer count as a typed quantity.
            Case intMengeGC
                pData = Trim(pData)


                If pData.Length > 5 Then
                    ' A location scan books the pending entry with the quantity typed before it,
                    ' else 1, and starts a new entry at that location.
                    If pData.Length > 9 And pData.Length < 13 Then
                        If Not IsNumeric(txtMenge.Text) Or Trim(txtMenge.Text).Length > 5 Then txtMenge.Text = "1"
                        Speichern()
                        txtLP.Text = pData
                        txtTeil.Focus()

                    ElseIf pData.Length > 12 And pData.Length < 18 Then
                        ' Speichern clears all three fields, so the location is kept here and
                        ' restored for the next part.
                        Dim lp As String = txtLP.Text
                        If Not IsNumeric(txtMenge.Text) Or Trim(txtMenge.Text).Length > 5 Then txtMenge.Text = "1"
                        Speichern()

                        txtLP.Text = lp
                        txtTeil.Text = pData
                        txtMenge.Text = "1"
                        txtMenge.SelectAll()

                        txtMenge.Focus()

                    Else
                        MsgBox("Die Menge ist unzulässig.", MsgBoxStyle.Exclamation, "Auslagerung")
                        txtMenge.Text = ""
                        txtMenge.Focus()
                    End If
                Else
                    ' A short value is the quantity and must be numeric. The entry is saved, and
                    ' the next one starts again at the location.
                    If IsNumeric(pData) Then
                        txtMenge.Text = pData
                        Speichern()
                        txtLP.Focus()
                    Else
                        MsgBox("Die Menge ist nicht numerisch.", MsgBoxStyle.Exclamation, "Auslagerung")
                        txtMenge.Text = ""
                        txtMenge.Focus()
                    End If
                End If

            Case intTeilGC 'Teil

                pData = Trim(pData)
                txtTeil.Text = pData
                If pData.Length < 13 Or pData.Length > 17 Then
                    MsgBox("Die Teilenummer ist falsch.", MsgBoxStyle.Exclamation, "Auslagerung")
                    txtTeil.Text = ""
                    txtTeil.Focus()
                Else
                    ' The quantity is preset to 1 and selected, so a typed value replaces it.
                    txtMenge.Text = "1"  'nicht änderbar
                    txtMenge.SelectAll()
                    txtMenge.Focus()
                End If

        End Select

    End Sub

    Private Sub Ende()

        Try


            myPowerManager.Dispose()
            ' Scanner stoppen
            myScanner.StopRead()
            ' Scanner-Event abmelden
            RemoveHandler myScanner.ScanData, AddressOf Me.ScannerData

        Catch ex As Exception

            MsgBox("Fehler in frmAus(Ende): " + vbCrLf +
            "Error:" + vbCrLf +
            ex.Message, MsgBoxStyle.Critical, "Auslagerung")

        End Try


    End Sub

    Private Sub myPowerManager_PowerNotify(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles myPowerManager.PowerNotify

        Me.Invoke(New EventHandler(AddressOf myPowerManager_UpdateGUI))

    End Sub


    ' Updates the battery display on the UI thread
    Private Sub myPowerManager_UpdateGUI(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim myPowerInfo As PowerManagement.PowerManager.PowerInfo

        ' Get the PowerInfo data
        myPowerInfo = myPowerManager.GetNextPowerInfo()

        ' Check the action that occurred
        If (myPowerInfo.Message.Equals(Convert.ToUInt32(PowerManagement.PowerManager.PowerNotification.PBT_POWERINFOCHANGE))) Then

            ' Update the appropriate label
            If myPowerInfo.BatteryLifePercent <= 100 Then pbBatt.Value = myPowerInfo.BatteryLifePercent

            ' Check the AC line status
        ElseIf ((myPowerInfo.Flags.Equals(Convert.ToUInt32(PowerManagement.PowerManager.SystemPowerState.POWER_STATE_SUSPEND)))) Then
        End If

    End Sub

    ' Fires when the user scans a barcode label
    Private Sub ScannerData(ByVal pData As ReaderData)
        ' Ausgabe
        CheckData(pData.Text, intKz)
    End Sub

    Private Sub Speichern()

        If strAusTypG = "A" Then

            ' The record is pipe-delimited with a trailing pipe. For example, order 4711, part
            ' 1234567890123, quantity 2 and location A010203040 give
            ' "VA|4711|1234567890123|2|A010203040|".
            strSatzG = "VA|" & intAktAuftragsNrG.ToString & "|" & txtTeil.Text & "|" & txtMenge.Text & "|" & txtLP.Text & "|"
        End If
        If strAusTypG = "R" Then

            strSatzG = "VR|" & intAktRechNrG.ToString & "|" & txtTeil.Text & "|" & txtMenge.Text & "|" & txtLP.Text & "|"
        End If
        If strAusTypG = "V" Then
            ' A scrapping record has no order or invoice number field.
            strSatzG = "V|" & txtTeil.Text & "|" & txtMenge.Text & "|" & txtLP.Text & "|"
        End If
        modGlobals.WriteRec()

        txtLP.Text = ""
        txtTeil.Text = ""
        txtMenge.Text = ""
    End Sub

    ''' <summary>
    ''' intKz tells ScannerData which field a scan belongs to: intLPGC is location, intTeilGC is
    ''' part, intMengeGC is quantity.
    ''' </summary>
    Private Sub txtLP_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLP.GotFocus
        intKz = intLPGC
    End Sub

    Private Sub txtMenge_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMenge.GotFocus
        intKz = intMengeGC
    End Sub

    Private Sub txtTeil_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTeil.GotFocus
        intKz = intTeilGC
    End Sub

    Private Sub frmAus_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTeil.KeyUp, txtLP.KeyUp, txtMenge.KeyUp
        Select Case e.KeyCode
            Case Keys.Escape
                ' Ende stops the scanner and removes the handler before closing. Otherwise later
                ' scans would still call into this closed form.
                Ende()
                intFensterG = intFrmAMGC
                Close()
        End Select

    End Sub

    Private Sub txtLP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLP.KeyPress
        If e.KeyChar = vbCr Then
            CheckData(txtLP.Text, intLPGC)
        End If
    End Sub

    Private Sub txtMenge_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMenge.KeyPress
        If e.KeyChar = vbCr Then
            CheckData(txtMenge.Text, intMengeGC)
        End If
    End Sub

    Private Sub txtTeil_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTeil.KeyPress
        If e.KeyChar = vbCr Then
            CheckData(txtTeil.Text, intTeilGC)
        End If
    End Sub

End Class
