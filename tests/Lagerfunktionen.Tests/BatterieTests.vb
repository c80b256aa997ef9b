Public Class BatterieTests
    Inherits Bildschirmtest

    ' This machine has no battery, so the coredll stand-in reports mains power with a full one.
    ' 255, which the device reports when it does not know the battery's level, leaves the bar as
    ' it is.
    <Fact>
    Public Sub Jeder_Bildschirm_zeigt_den_gemeldeten_Batteriestand()
        Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        strAusTypG = "A"
        For Each f As Form In {New frmMenu(), New frmAusMenu(), New frmAusAuftrag(), New frmAus(), New frmEin(), New frmInv(), New frmSenden()}
            Zeigen(f)
            Warten(Function() CType(f.Controls("pbBatt"), ProgressBar).Value = 100)
            Dim myPowerManager As Object = f.GetType().GetField("_myPowerManager", Flags).GetValue(f)
            Dim myInfos As Queue(Of PowerManagement.PowerManager.PowerInfo) = GetType(PowerManagement.PowerManager).GetField("myInfos", Flags).GetValue(myPowerManager)
            myInfos.Enqueue(New PowerManagement.PowerManager.PowerInfo With {.Message = PowerManagement.PowerManager.PowerNotification.PBT_POWERINFOCHANGE, .BatteryLifePercent = 255})
            f.GetType().GetMethod("myPowerManager_PowerNotify", Flags).Invoke(f, {myPowerManager, EventArgs.Empty})
            Assert.Equal(100, CType(f.Controls("pbBatt"), ProgressBar).Value)
            Taste(f.ActiveControl, Keys.Escape)
        Next
        Assert.Empty(Meldungen)
    End Sub
End Class
