''' <summary>
''' Main menu. Each button sets intFensterG to its screen's constant, releases the power manager
''' and closes.
''' </summary>
Public Class frmMenu
    Private WithEvents myPowerManager As PowerManagement.PowerManager
    Private blnEnter As Boolean 'True, wenn Enter in diesem Menü gedrückt wurde

    Private Sub frmMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'PowerManagement
        myPowerManager = New PowerManagement.PowerManager
        myPowerManager.EnableNotifications()
        blnEnter = False
    End Sub

    Private Sub Ende()
        Try
            Me.myPowerManager.Dispose()
        Catch ex As Exception
            MsgBox("Fehler in frmMenu(Ende): " & ControlChars.NewLine & "Error:" & ControlChars.NewLine & ex.Message, MsgBoxStyle.Critical, "Hauptmenü")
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

    Private Sub Wechseln(ByVal pFenster As Integer)
        Call Ende()
        intFensterG = pFenster
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter opens a screen when it is released, as on the Info screen, so that the release does not
    ''' reach the screen that opens. A release whose press was not in this menu is left alone.
    ''' </summary>
    Private Sub frmMenu_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles btnEin.PreviewKeyDown, btnAus.PreviewKeyDown, btnInv.PreviewKeyDown, btnSenden.PreviewKeyDown, btnInfo.PreviewKeyDown, btnAbmelden.PreviewKeyDown
        If e.KeyCode = Keys.Enter Then
            e.IsInputKey = True
            blnEnter = True
        End If
    End Sub

    Private Sub frmMenu_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnEin.KeyUp, btnAus.KeyUp, btnInv.KeyUp, btnSenden.KeyUp, btnInfo.KeyUp, btnAbmelden.KeyUp
        If e.KeyCode = Keys.Enter AndAlso blnEnter Then CType(sender, Button).PerformClick()
    End Sub

    Private Sub btnEin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEin.Click
        Wechseln(intFrmEIGC)
    End Sub

    Private Sub btnAus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAus.Click
        Wechseln(intFrmAMGC)
    End Sub

    Private Sub btnInv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInv.Click
        Wechseln(intFrmIVGC)
    End Sub

    Private Sub btnSenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSenden.Click
        Wechseln(intFrmSEGC)
    End Sub

    Private Sub btnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        Wechseln(intFrmINGC)
    End Sub

    Private Sub btnAbmelden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbmelden.Click
        Wechseln(intFrmABGC)
    End Sub

End Class
