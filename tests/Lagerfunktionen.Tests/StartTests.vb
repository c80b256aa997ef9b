''' <summary>
''' Runs Main through the Info, menu and logout screens, and checks each menu button and the logout
''' screen. Bediener is handed each visible form on the timer's tick, and it answers that form so
''' that Main can end.
''' </summary>
Public Class StartTests
    Inherits Bildschirmtest

    <Fact>
    Public Sub Main_zeigt_Info_und_Menue_und_endet_mit_der_Abmeldung()
        Dim strInfo As String = Nothing
        ' Info is left with Escape, the menu with Abmelden, and the logout screen with the
        ' password and Enter, so Main ends at intExitGC.
        Bediener = Sub(f)
                       If TypeOf f Is frmInfo Then
                           Dim myInfo As frmInfo = CType(f, frmInfo)
                           strInfo = myInfo.txtVersion.Text & " " & myInfo.txtStand.Text & " " & (myInfo.picICS.Image IsNot Nothing)
                           Taste(myInfo.btnMenu, Keys.Escape)
                       ElseIf TypeOf f Is frmMenu Then
                           CType(f, frmMenu).btnAbmelden.PerformClick()
                       ElseIf TypeOf f Is frmAbMelden Then
                           CType(f, frmAbMelden).txtPasswort.Text = "08154711"
                           Taste(CType(f, frmAbMelden).txtPasswort, Keys.Enter)
                       End If
                   End Sub
        ' Starten sets the synchronization context and starts the timer that drives Bediener while
        ' Main runs.
        Starten()

        modStart.Main()

        Assert.Equal("1.01 07.02.07 / XX True", strInfo)
        Assert.Equal(intExitGC, intFensterG)
        Assert.Empty(Meldungen)
    End Sub

    <Fact>
    Public Sub Menue_fuehrt_mit_jedem_Knopf_zu_seinem_Bildschirm()
        Dim myZiele As New Dictionary(Of String, Integer) From {
            {"btnEin", intFrmEIGC}, {"btnAus", intFrmAMGC}, {"btnInv", intFrmIVGC},
            {"btnSenden", intFrmSEGC}, {"btnInfo", intFrmINGC}, {"btnAbmelden", intFrmABGC}}
        For Each myZiel In myZiele
            ' Reset on each round, since every click overwrites it.
            intFensterG = intFrmMEGC
            Dim f As frmMenu = Zeigen(New frmMenu())
            CType(f.Controls(myZiel.Key), Button).PerformClick()
            Assert.Equal(myZiel.Value, intFensterG)
            Assert.False(f.Visible)
        Next
        ' Enter opens a screen on its release, and only after its press in the menu.
        Dim m As frmMenu = Zeigen(New frmMenu())
        intFensterG = intFrmMEGC
        ' A release with no press in the menu leaves blnEnter False, so nothing opens.
        Taste(m.btnInfo, Keys.Enter)
        Assert.Equal(intFrmMEGC, intFensterG)
        ' The press sets blnEnter, so the release that follows clicks Info.
        Druecken(m.btnInfo, Keys.Enter)
        Taste(m.btnInfo, Keys.Enter)
        Assert.Equal(intFrmINGC, intFensterG)
        Assert.Empty(Meldungen)
    End Sub

    <Fact>
    Public Sub Abmelden_mit_falschem_Passwort_oder_Escape_fuehrt_zum_Menue()
        intFensterG = intFrmABGC
        Dim f As frmAbMelden = Zeigen(New frmAbMelden())
        f.txtPasswort.Text = "1234"
        Taste(f.txtPasswort, Keys.Enter)
        Assert.Equal({"Das Passwort ist nicht korrekt."}, Meldungen)
        Assert.Equal(intFrmMEGC, intFensterG)

        intFensterG = intFrmABGC
        f = Zeigen(New frmAbMelden())
        Taste(f.txtPasswort, Keys.Escape)
        Assert.Equal(intFrmMEGC, intFensterG)

        ' Only the wrong password produced a message; Escape leaves without one.
        Assert.Single(Meldungen)
    End Sub
End Class
