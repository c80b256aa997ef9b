Imports Symbol.Barcode
Imports Lagerfunktionen.PowerManagement

''' <summary>
''' Stocktaking screen. Scans and typed entries are read as location, part number or quantity
''' depending on which box has focus, tracked in intKz.
''' </summary>
Public Class frmInv
    '----------------------------------------------------
    'Private Klassen
    '----------------------------------------------------
    Private WithEvents myPowerManager As Lagerfunktionen.PowerManagement.PowerManager
    Private Event UpdateGUI As EventHandler

    '----------------------------------------------------
    'Private Variablen
    '----------------------------------------------------
    Private intKz As Integer

    '--------------------------------------------------------------------------------
    'frmInv_Load()
    '
    'Prozedur zum Laden vom Inventar-Form sowie Start und Abfrage des Scanners
    '
    'Übergabe:	-
    'Returns:	    -
    '
    'Datum: 		07.05.2007
    'letztes Update:09.05.2007
    '
    'die Sub bietet Eigenschaften für den Scan-Vorgang.
    'Erstellt wird ein Power-Handler
    '--------------------------------------------------------------------------------

    Private Sub frmInv_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            '---------------------------------------
            'Power-Handler anlegen
            '---------------------------------------
            myPowerManager = New PowerManager()
            ' Power notifications arrive through PowerNotify, which passes them to the UI thread
            ' to update the battery bar.
            myPowerManager.EnableNotifications()

            '---------------------------------------
            'Starten der Eigenschaften des Scanners
            '---------------------------------------
            AddHandler myScanner.ScanData, AddressOf ScannerData
            ' Every scan goes to ScannerData, which reads it as the field that currently has
            ' focus.
            myScanner.StartRead()

        Catch ex As Exception
            MsgBox("Fehler in frmInv(Load): " & vbCrLf & "Error:" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Inventur")
        End Try

        ' These lines run even if setup failed, so the form still opens with empty boxes.
        txtLP.Text = ""
        txtTeil.Text = ""
        txtMenge.Text = ""
        ' Focusing the location box sets intKz to intLPGC, so the first scan is read as a
        ' location.
        txtLP.Focus()

    End Sub

    '--------------------------------------------------------------------------------
    'CheckData()
    '
    'Prüft die gescannten Daten und speichert sie.
    '
    'Übergabe:	pData - Gescannte Daten
    '		pKz - Kennzeichen
    'Returns:	    -
    '
    'Datum:		  13.11.2005
    'letztes Update:04.04.2007
    '--------------------------------------------------------------------------------

    Private Sub CheckData(ByVal pData As String, ByVal pKz As Integer)

        ' intLPGC = location, intTeilGC = part number, intMengeGC = quantity, matching the GotFocus
        ' handlers.
        Select Case pKz
            Case intLPGC
                pData = Trim(pData)
                txtLP.Text = pData
                ' After trimming, a location must be 10 to 12 characters. An 11-character code is
                ' accepted; 9 or 13 characters are rejected.
                If pData.Length < 10 Or pData.Length > 12 Then
                    MsgBox("Der Lagerplatz ist falsch.", MsgBoxStyle.Exclamation, "Inventur")
                    txtLP.Text = ""
                    txtLP.Focus()
                Else
                    txtTeil.Focus()
                End If

            ' A scan longer than 5 characters in the quantity box is taken as the next location or
            ' part number. The pending entry is then saved with the quantity typed before it, or
            ' else with 1.
            Case intMengeGC
                pData = Trim(pData)
                ' Lengths 10 to 12 match the location rule and 13 to 17 match the part number
                ' rule. Lengths 6 to 9 and 18 or more are rejected.
                If pData.Length > 5 Then
                    If pData.Length > 9 And pData.Length < 13 Then
                        If Not IsNumeric(txtMenge.Text) Or Trim(txtMenge.Text).Length > 5 Then txtMenge.Text = "1"
                        ' Speichern must run before the new value is put in a box. Otherwise the
                        ' saved record would hold the new scan instead of the previous entry.
                        Speichern()
                        ' Speichern leaves the location box filled, so it is only overwritten here
                        ' by a new location scan.
                        txtLP.Text = pData
                        txtTeil.Focus()
                    ElseIf pData.Length > 12 And pData.Length < 18 Then
                        If Not IsNumeric(txtMenge.Text) Or Trim(txtMenge.Text).Length > 5 Then txtMenge.Text = "1"
                        Speichern()
                        txtTeil.Text = pData
                        txtMenge.Focus()
                    Else
                        MsgBox("Die Menge ist unzulässig.", MsgBoxStyle.Exclamation, "Inventur")
                        txtMenge.Text = ""
                        txtMenge.Focus()
                    End If
                Else
                    ' Up to 5 characters must pass IsNumeric. An empty entry fails this and shows
                    ' the not-numeric message.
                    If IsNumeric(pData) = True Then
                        txtMenge.Text = pData
                        Speichern()
                        ' The location is kept, so the next part can be counted at the same place.
                        txtTeil.Focus()
                    Else
                        MsgBox("Die Menge ist nicht numerisch.", MsgBoxStyle.Exclamation, "Inventur")
                        txtMenge.Text = ""
                        txtMenge.Focus()
                    End If
                End If

            Case intTeilGC
                pData = Trim(pData)
                txtTeil.Text = pData
                ' After trimming, a part number must be 13 to 17 characters.
                If pData.Length < 13 Or pData.Length > 17 Then
                    MsgBox("Die Teilenummer ist falsch.", MsgBoxStyle.Exclamation, "Inventur")
                    txtTeil.Text = ""
                    txtTeil.Focus()
                Else
                    txtMenge.Text = ""
                    txtMenge.Focus()
                End If
        End Select

    End Sub

    '--------------------------------------------------------------------------------
    'Ende()
    '
    'Löst die Scanner-Eigenschaften und Power-Handler auf
    '
    'Übergabe:	-
    'Returns: 	        -
    '
    'Datum: 		05.04.2007
    'letztes Update:04.07.2007
    '--------------------------------------------------------------------------------

    Private Sub Ende()

        Try
            '-----------------------------------------------------
            'Power Handler und Scanner Handler entfernen
            '-----------------------------------------------------
            myPowerManager.Dispose()
            myScanner.StopRead()
            ' Without removing the handler, later scans would still call into this form after it
            ' closes.
            RemoveHandler myScanner.ScanData, AddressOf ScannerData
        Catch ex As Exception
            MsgBox("Fehler in frmInventur(Ende): " & vbCrLf & "Error:" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Inventur")
        End Try

    End Sub

    '--------------------------------------------------------------------------------
    'myPowerManager_PowerNotify()
    '
    'Prozedur dient zum Benachrichtigen per Thread
    '
    'Übergabe:	-	-Nicht benötigt-
    '		-	-Nicht benötigt-
    'Returns:	-	-Nicht benötigt-
    '
    'Datum: 		07.05.2007
    'letztes Update:07.05.2007
    '--------------------------------------------------------------------------------

    Private Sub myPowerManager_PowerNotify(ByVal sender As Object, ByVal e As EventArgs) Handles myPowerManager.PowerNotify
        ' PowerNotify is raised on another thread. Invoke runs the update on the UI thread, which
        ' owns the progress bar.
        Me.Invoke(New System.EventHandler(AddressOf myPowerManager_UpdateGUI))
    End Sub

    '--------------------------------------------------------------------------------
    'myPowerManager_UpdateGUI()
    '
    'Prozedur um Batt.-Leiste anzeigen zu lassen
    '
    'Übergabe:	-	-Nicht benötigt-
    '		-	-Nicht benötigt-
    'Returns:	-	-Nicht benötigt-
    '
    'Datum: 		05.04.2007
    'letztes Update:16.04.2012
    '--------------------------------------------------------------------------------

    Private Sub myPowerManager_UpdateGUI(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim myPowerInfo As PowerManager.PowerInfo = myPowerManager.GetNextPowerInfo

        ' The constant is converted to UInt32 because Equals on a boxed value matches only the
        ' same type.
        If myPowerInfo.Message.Equals(Convert.ToUInt32(PowerManager.PowerNotification.PBT_POWERINFOCHANGE)) Then
            ' The progress bar keeps its default 0 to 100 range, and a value outside it, such as
            ' 255 for unknown, throws.
            If myPowerInfo.BatteryLifePercent <= 100 Then pbBatt.Value = myPowerInfo.BatteryLifePercent
        End If
    End Sub

    ''' <summary>
    ''' Called by the scanner for each read. The scan is checked against the field named by intKz.
    ''' </summary>
    Private Sub ScannerData(ByVal pData As ReaderData)

        '--------------------------------------------------------------------------------
        'ScannerData()
        '
        'Prozedur zum Scannen der einzelnen Inventurwerte
        '
        'Übergabe:	pData - Übergibt die gescannten Daten
        'Returns:	    -
        '
        'Datum: 		13.11.2005
        'letztes Update:04.04.2007
        '--------------------------------------------------------------------------------

        CheckData(pData.Text, intKz)

    End Sub
    '--------------------------------------------------------------------------------
    'Speichern()
    '
    'Stellt den Satz aus den Scan-Daten zusammen und schreibt ihn weg
    '
    'Übergabe: 	-
    'Returns:	-
    '
    'Datum: 		06.04.2007
    'letztes Update:16.01.2012
    '--------------------------------------------------------------------------------

    Private Sub Speichern()

        ' Example: location AB12345678, part 1234567890123 and quantity 4 give
        ' "I|AB12345678|1234567890123|4|". WriteRec writes strSatzG, so it must be set first.
        strSatzG = "I|" & txtLP.Text & "|" & txtTeil.Text & "|" & txtMenge.Text & "|"

        WriteRec()

        ' Only part and quantity are cleared; the location stays for the next entry.
        txtTeil.Text = ""
        txtMenge.Text = ""

    End Sub

    '--------------------------------------------------------------------------------
    'txtLP_GotFocus()
    '--------------------------------------------------------------------------------

    Private Sub txtLP_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLP.GotFocus

        intKz = intLPGC

    End Sub

    '--------------------------------------------------------------------------------
    'txtMenge_GotFocus()
    '--------------------------------------------------------------------------------

    Private Sub txtMenge_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMenge.GotFocus

        intKz = intMengeGC

    End Sub


    '--------------------------------------------------------------------------------
    'txtTeil_GotFocus()
    '--------------------------------------------------------------------------------

    Private Sub txtTeil_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTeil.GotFocus

        intKz = intTeilGC

    End Sub


    '--------------------------------------------------------------------------------
    'frmInv_KeyUp()
    '
    'Prozedur zur Abfrage von Escape
    '
    'Übergabe:	e - Tastaturcode für Escape.
    'Returns:	    -
    '
    'Datum: 		06.04.2007
    'letztes Update:06.04.2007
    '--------------------------------------------------------------------------------

    Private Sub frmInv_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLP.KeyUp, txtMenge.KeyUp, txtTeil.KeyUp

        Select Case e.KeyCode
            Case Keys.Escape
                ' The scanner and power manager are released before the form closes.
                Ende()
                intFensterG = intFrmMEGC
                Me.Close()
        End Select

    End Sub

    '--------------------------------------------------------------------------------
    'txtLP_KeyPress()
    '
    'Fängt mit Hilfe des Enter-Codes das Drücken der Enter-Taste ab.
    '
    'Übergabe:	e - Tastaturcode zur Abfrage von Enter.
    'Returns:	    -
    '
    'Datum: 		06.04.2007
    'letztes Update:06.04.2007
    '--------------------------------------------------------------------------------

    Private Sub txtLP_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLP.KeyPress

        ' Pressing Enter runs the same check as a scan of the location box.
        If e.KeyChar = ChrW(Keys.Enter) Then
            CheckData(txtLP.Text, intLPGC)
        End If

    End Sub

    '--------------------------------------------------------------------------------
    'txtMenge_KeyPress()
    '
    'Fängt mit Hilfe des Enter-Codes das Drücken der Enter-Taste ab.
    '
    'Übergabe:	e - Tastaturcode zur Abfrage von Enter.
    'Returns:	    -
    '
    'Datum: 		06.04.2007
    'letztes Update:16.04.2007
    '--------------------------------------------------------------------------------

    'Update: 06.04.2007: -Ergänzung für die komplette LP/Teilenummer bzw. Menge

    Private Sub txtMenge_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMenge.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Then
            CheckData(txtMenge.Text, intMengeGC)
        End If

    End Sub

    '--------------------------------------------------------------------------------
    'txtTeil_KeyPress()
    '
    'Fängt mit Hilfe des Enter-Codes das Drücken der Enter-Taste ab.
    '
    'Übergabe:	e - Tastaturcode zur Abfrage von Enter.
    'Returns:	    -
    '
    'Datum: 		06.04.2007
    'letztes Update:06.04.2007
    '--------------------------------------------------------------------------------

    Private Sub txtTeil_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTeil.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Then CheckData(txtTeil.Text, intTeilGC)

    End Sub

End Class
