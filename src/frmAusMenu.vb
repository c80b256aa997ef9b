' Menu for choosing the kind of stock removal: order, invoice or scrapping. Each button records
' the type in strAusTypG, sets intFensterG for the next screen, calls Ende to release the power
' manager, then closes the form. For orders and invoices, answering Yes issues a new number by
' raising the global counter and making it the current one; Escape leaves with intFrmMEGC instead.
Imports Symbol.Barcode
Imports Lagerfunktionen.PowerManagement
Imports System.Convert

Public Class frmAusMenu
    Private WithEvents myPowerManager As PowerManager
    Private Event UpdateGUI As EventHandler

    ''' <summary>
    ''' Notifications are enabled here and released in Ende, which every exit path calls before
    ''' Close.
    ''' </summary>
    Private Sub frmAusMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'PowerManagement
        myPowerManager = New PowerManager
        myPowerManager.EnableNotifications()
    End Sub

    Private Sub Ende()
        Try
            Me.myPowerManager.Dispose()
        Catch ex As Exception
            MsgBox("Fehler in frmAusMenu(Ende): " & ControlChars.NewLine & "Error:" & ControlChars.NewLine & ex.Message, MsgBoxStyle.Critical, "Auslagerung")
        End Try

    End Sub
    Private Sub myPowerManager_PowerNotify(ByVal sender As Object, ByVal e As EventArgs) Handles myPowerManager.PowerNotify
        ' Invoke runs the update on the form's own thread, because pbBatt may only be changed
        ' there.
        Me.Invoke(New EventHandler(AddressOf myPowerManager_UpdateGUI))
    End Sub

    Private Sub myPowerManager_UpdateGUI(ByVal sender As Object, ByVal e As EventArgs)
        Dim myPowerInfo As PowerManager.PowerInfo = myPowerManager.GetNextPowerInfo()
        ' Batterie
        If myPowerInfo.Message = ToUInt32(PowerManager.PowerNotification.PBT_POWERINFOCHANGE) Then
            ' Values above 100 are skipped so the bar's Value stays within its range.
            If myPowerInfo.BatteryLifePercent <= 100 Then pbBatt.Value = myPowerInfo.BatteryLifePercent
        ElseIf myPowerInfo.Flags = ToUInt32(PowerManager.SystemPowerState.POWER_STATE_SUSPEND) Then

        End If

    End Sub

    Private Sub btnAuftrag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAuftrag.Click
        Dim myInput As MsgBoxResult
        myInput = MsgBox("Neuer Auftrag?", MsgBoxStyle.YesNo, "Auslagerung")
        If myInput = MsgBoxResult.Yes Then
            ' The counter is raised before it is shown: with intAuftragsNrG at 120, Yes announces
            ' and selects 121, which also becomes the new upper limit for orders that
            ' frmAusAuftrag accepts.
            intAuftragsNrG += 1

            MsgBox(NEUE_AUFTRAGSNUMMER & intAuftragsNrG, MsgBoxStyle.Information, "Auslagerung")

            intFensterG = intFrmAUGC
            intAktAuftragsNrG = intAuftragsNrG
        Else
            ' Answering No sets intFensterG to intFrmAAGC, but the type below is still recorded.
            intFensterG = intFrmAAGC
        End If

        Call Ende()
        strAusTypG = "A"
        Me.Close()
    End Sub

    Private Sub btnRechnung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRechnung.Click
        Dim myInput As MsgBoxResult
        myInput = MsgBox("Neue Rechnung?", MsgBoxStyle.YesNo, "Auslagerung")
        If myInput = MsgBoxResult.Yes Then
            ' Works like the order counter: with intRechNrG at 40, Yes issues invoice 41 and makes
            ' it current.
            intRechNrG += 1

            MsgBox(NEUE_RECHNUNGSNUMMER & intRechNrG, MsgBoxStyle.Information, "Auslagerung")

            intFensterG = intFrmAUGC
            intAktRechNrG = intRechNrG
        Else
            intFensterG = intFrmAAGC
        End If

        Call Ende()
        ' The type is stored on both branches, so the following screen knows which counter to
        ' check.
        strAusTypG = "R"
        Me.Close()

    End Sub

    ''' <summary>
    ''' Scrapping issues no number and goes straight to intFrmAUGC.
    ''' </summary>
    Private Sub btnVerschrottung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerschrottung.Click
        Call Ende()
        strAusTypG = "V"
        intFensterG = intFrmAUGC
        Me.Close()
    End Sub

    Private Sub frmAusMenu_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnAuftrag.KeyUp, btnRechnung.KeyUp, btnVerschrottung.KeyUp
        Select Case e.KeyCode
            Case Keys.Escape
                Call Ende()
                ' Escape leaves the menu with intFrmMEGC.
                intFensterG = intFrmMEGC
                Me.Close()
        End Select
    End Sub

End Class
