' Takes a part number, a quantity and a location from a barcode scanner or the keyboard into three
' text boxes, checks each one by length or by IsNumeric, and writes a record once a location is
' accepted. Scans come in through ScannerData and are routed by intKz, which the GotFocus handlers
' set. Pressing Enter in a box sends that box's text with its own code, so both paths meet in
' CheckData. Speichern builds the pipe-separated record in strSatzG, calls WriteRec and clears the
' boxes. Load starts the power manager and the scanner, and Ende, called from the Escape handler,
' releases them.
Imports System.Runtime.InteropServices

Public Class frmEin
    Private WithEvents myPowerManager As Lagerfunktionen.PowerManagement.PowerManager
    Private Event UpdateGUI As EventHandler  'dient zum Ausgeben von Batterie und Bildschirm Meldungen
    ''' <summary>
    ''' Says which field scans go to: intLPGC location, intTeilGC part number, intMengeGC
    ''' quantity. The GotFocus handlers set it, and it stays 0 until a field has had focus.
    ''' </summary>
    Private intKz As Integer

    '#######################################################---------------------------------
    Private Sub frmEin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If any step here throws, the message is shown and the boxes are still cleared, so the
        ' form can open without scanning or power updates.
        Try
            ' open power buffer
            myPowerManager = New Lagerfunktionen.PowerManagement.PowerManager
            ' enable power notifications
            myPowerManager.EnableNotifications()
            ' get scan data
            AddHandler myScanner.ScanData, AddressOf Me.ScannerData
            ' enable scanner
            myScanner.StartRead()
        Catch objE As Exception
            MsgBox("Fehler in frmEin(Load): " & vbNewLine & "Error:" & vbNewLine & objE.Message, MsgBoxStyle.Critical, "Einlagerung")
        End Try
        'Objektinhalte löschen
        txtLP.Text = ""
        txtTeil.Text = ""
        txtMenge.Text = ""
        'Focus zuweisen
        txtTeil.Focus()
    End Sub

    '#######################################################---------------------------------
    Private Sub CheckData(ByVal pData As String, ByVal pKz As Integer)
        ' Each branch trims the text and checks its length. On failure it clears only the box
        ' being checked and focuses it again. Focus moves from part to quantity to location, and
        ' each focus change resets intKz, so the next scan goes to the box that now has focus.
        Select Case pKz
            Case intLPGC 'Lagerplatz
                pData = Trim(pData)
                txtLP.Text = pData
                ' A location must be 10 to 12 characters. For example, an 11-character scan calls
                ' Speichern with whatever the part and quantity boxes hold at that moment.
                If (pData.Length < 10 Or pData.Length > 12) Then
                    MsgBox("Der Lagerplatz ist falsch.", MsgBoxStyle.Exclamation, "Einlagerung")
                    txtLP.Text = ""
                    txtLP.Focus()
                Else
                    ' Speichern clears all three boxes before focus returns to the part box for
                    ' the next record.
                    Call Speichern()
                    txtTeil.Focus()
                End If
            Case intMengeGC 'Menge
                pData = Trim(pData)
                ' In the quantity field, an entry longer than five characters is judged by its
                ' length: 10 to 12 is a location and is saved with the quantity typed before it,
                ' else 1, 13 to 17 is a part number, and anything else is rejected.
                If pData.Length > 5 Then ' beinhaltet dieser Barcode den Lagerplatz
                    If pData.Length > 9 And pData.Length < 13 Then
                        ' If the quantity typed earlier is not numeric or is longer than five
                        ' characters, it is replaced by 1 before the record is written. For
                        ' example, "abc" becomes 1.
                        If Not IsNumeric(txtMenge.Text) Or Trim(txtMenge.Text).Length > 5 Then txtMenge.Text = "1"
                        txtLP.Text = pData
                        Call Speichern()
                        txtTeil.Focus()
                    ElseIf pData.Length > 12 And pData.Length < 18 Then ' beinhaltet dieser Barcode eine Teilenummer
                        txtTeil.Text = pData
                        txtMenge.Text = "1"
                        txtMenge.SelectAll()
                        txtMenge.Focus()
                    Else
                        MsgBox("Die Menge ist unzulässig.", MsgBoxStyle.Exclamation, "Einlagerung")
                        txtMenge.Text = ""
                        txtMenge.Focus()
                    End If
                Else 'nur Menge eingegeben
                    ' Up to five characters must be numeric. The quantity is kept and focus moves
                    ' on to the location.
                    If IsNumeric(pData) Then
                        txtMenge.Text = pData
                        txtLP.Focus()
                    Else
                        MsgBox("Die Menge ist nicht numerisch.", MsgBoxStyle.Exclamation, "Einlagerung")
                        txtMenge.Text = ""
                        txtMenge.Focus()
                    End If
                End If
            Case intTeilGC 'Teilenummer
                pData = Trim(pData)
                txtTeil.Text = pData
                ' A part number must be 13 to 17 characters. A valid one sets the quantity to 1
                ' and selects it, so typing replaces that value.
                If (pData.Length < 13 Or pData.Length > 17) Then
                    MsgBox("Die Teilenummer ist falsch.", MsgBoxStyle.Exclamation, "Einlagerung")
                    txtTeil.Text = ""
                    txtTeil.Focus()
                Else
                    txtMenge.Text = "1"
                    txtMenge.SelectAll()
                    txtMenge.Focus()
                End If
        End Select
    End Sub

    '#######################################################---------------------------------
    Private Sub Ende()
        Try
            ' Dispose runs first. If it throws, the Catch skips the rest, so the scanner is not
            ' stopped and the handler stays attached.
            myPowerManager.Dispose()
            ' disable scanner
            myScanner.StopRead()
            RemoveHandler myScanner.ScanData, AddressOf Me.ScannerData
        Catch objE As Exception
            MsgBox("Fehler in frmEin(Ende): " & vbNewLine & "Error:" & vbNewLine & objE.Message, MsgBoxStyle.Critical, "Einlagerung")
        End Try
    End Sub

    '#######################################################---------------------------------
    Private Sub myPowerManager_PowerNotify(ByVal sender As Object, ByVal e As System.EventArgs) Handles myPowerManager.PowerNotify
        ' Invoke runs the update synchronously on the thread that owns the form, where pbBatt can
        ' be changed.
        Me.Invoke(New System.EventHandler(AddressOf myPowerManager_UpdateGUI))
    End Sub

    '#######################################################---------------------------------
    Private Sub myPowerManager_UpdateGUI(ByVal sender As Object, ByVal e As System.EventArgs)
        ' One power info entry is read for each notification. Only a system status change updates
        ' the battery bar.
        Dim myPowerInfo As PowerManagement.PowerManager.PowerInfo = myPowerManager.GetNextPowerInfo()
        ' update power status
        If myPowerInfo.Message.Equals(Convert.ToUInt32(PowerManagement.PowerManager.PowerMessage.SysStatusChange)) Then
            ' Must lie within the bar's range, 0 to 100 by default, or the assignment throws; 255
            ' means unknown.
            If myPowerInfo.BatteryLifePercent <= 100 Then pbBatt.Value = myPowerInfo.BatteryLifePercent
            ' check backup battery
        Else
            If myPowerInfo.Flags.Equals(Convert.ToUInt32(PowerManagement.PowerManager.PowerFlag.SysBkupBattery)) Then
            End If
        End If
    End Sub

    '#######################################################---------------------------------
    Private Sub ScannerData(ByVal pData As Symbol.Barcode.ReaderData)
        ' The scan goes to the box named by intKz, not to the box the event came from. If intKz
        ' matches none of the three codes, CheckData does nothing.
        CheckData(pData.Text, intKz)
    End Sub

    '#######################################################---------------------------------
    Private Sub Speichern()
        ' Fields are E, part, quantity and location, each followed by a pipe. For example, part
        ' P1, quantity 3 and location L9 give "E|P1|3|L9|". strSatzG is set just before WriteRec
        ' is called.
        strSatzG = "E|" & txtTeil.Text & "|" & txtMenge.Text & "|" & txtLP.Text & "|"
        WriteRec()
        ' The boxes are cleared only after WriteRec returns. If it throws, the exception leaves
        ' this method and the boxes keep their values.
        txtTeil.Text = ""
        txtMenge.Text = ""
        txtLP.Text = ""
    End Sub

    '#######################################################---------------------------------
    Private Sub txtLP_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLP.GotFocus
        ' Focus given by code or by the user both land here, so each Focus call in CheckData also
        ' picks the target for the next scan.
        intKz = intLPGC
    End Sub

    '#######################################################---------------------------------
    Private Sub txtMenge_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMenge.GotFocus
        intKz = intMengeGC
    End Sub

    '#######################################################---------------------------------
    Private Sub txtTeil_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTeil.GotFocus
        intKz = intTeilGC
    End Sub

    '#######################################################---------------------------------
    Private Sub frmEin_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMenge.KeyUp, txtTeil.KeyUp, txtLP.KeyUp
        ' Escape in any of the three boxes calls Ende, then sets intFensterG to intFrmMEGC before
        ' the form closes.
        Select Case e.KeyCode
            Case Keys.Escape	' ESC drücken
                Call Ende()
                intFensterG = intFrmMEGC
                Me.Close()
        End Select
    End Sub

    '#######################################################---------------------------------
    Private Sub txtLP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLP.KeyPress
        ' Enter checks the typed text under the box's own code, whatever intKz holds, so typed
        ' input follows the same rules as a scan.
        If e.KeyChar = modGlobals.ENTER Then
            CheckData(txtLP.Text, intLPGC)
        End If
    End Sub

    '#######################################################---------------------------------
    Private Sub txtMenge_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMenge.KeyPress
        If e.KeyChar = modGlobals.ENTER Then
            CheckData(txtMenge.Text, intMengeGC)
        End If
    End Sub

    '#######################################################-----------------------------------------
    Private Sub txtTeil_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTeil.KeyPress
        If e.KeyChar = modGlobals.ENTER Then
            CheckData(txtTeil.Text, intTeilGC)
        End If
    End Sub
End Class
