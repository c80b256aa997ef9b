Public Class BatterieTests
    Inherits Bildschirmtest

    ' This machine has no battery, so the coredll stand-in reports mains power with a full one.
    <Fact>
    Public Sub Jeder_Bildschirm_zeigt_den_gemeldeten_Batteriestand()
        strAusTypG = "A"
        For Each f As Form In {New frmMenu(), New frmAusMenu(), New frmAusAuftrag(), New frmAus(), New frmEin(), New frmInv(), New frmSenden()}
            Zeigen(f)
            Warten(Function() CType(f.Controls("pbBatt"), ProgressBar).Value = 100)
            Taste(f.ActiveControl, Keys.Escape)
        Next
        Assert.Empty(Meldungen)
    End Sub
End Class
