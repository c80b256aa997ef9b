Public Class ScannerTests
    Inherits Bildschirmtest

    <Fact>
    Public Sub Einlagerung_schreibt_den_gescannten_Satz()
        Dim f As frmEin = Zeigen(New frmEin())

        Scannen("1234567890123")
        f.txtMenge.Text = "5"
        Enter(f.txtMenge)
        Scannen("AB12345678")

        Assert.Equal({"E|1234567890123|5|AB12345678|"}, Datensaetze())
        Taste(f.txtTeil, Keys.Escape)
        Assert.Equal(intFrmMEGC, intFensterG)
        Assert.Empty(Meldungen)
    End Sub

    <Fact>
    Public Sub Einlagerung_prueft_die_Laengen()
        Dim f As frmEin = Zeigen(New frmEin())

        Scannen("123456789")
        Assert.Equal({"Die Teilenummer ist falsch."}, Meldungen)
        Assert.Equal("", f.txtTeil.Text)
        Scannen("1234567890123")
        Scannen("1234567")
        Assert.Equal("Die Menge ist unzulässig.", Meldungen.Last())
        ' A location scanned into the quantity books the part with quantity 1.
        Scannen("AB12345678")
        Assert.Equal({"E|1234567890123|1|AB12345678|"}, Datensaetze())
        f.txtLP.Focus()
        Scannen("AB123")
        Assert.Equal("Der Lagerplatz ist falsch.", Meldungen.Last())
        Taste(f.txtLP, Keys.Escape)
    End Sub

    <Fact>
    Public Sub Inventur_schreibt_den_gezaehlten_Satz_und_behaelt_den_Lagerplatz()
        Dim f As frmInv = Zeigen(New frmInv())

        Scannen("AB12345678")
        Scannen("1234567890123")
        f.txtMenge.Text = "4"
        Enter(f.txtMenge)

        Assert.Equal({"I|AB12345678|1234567890123|4|"}, Datensaetze())
        Assert.Equal("AB12345678", f.txtLP.Text)
        Taste(f.txtTeil, Keys.Escape)
        Assert.Equal(intFrmMEGC, intFensterG)
        Assert.Empty(Meldungen)
    End Sub

    <Fact>
    Public Sub Inventur_prueft_die_Menge()
        Dim f As frmInv = Zeigen(New frmInv())

        Scannen("AB12345678")
        Scannen("1234567890123")
        Scannen("x")
        Assert.Equal({"Die Menge ist nicht numerisch."}, Meldungen)
        ' The next part scanned into the quantity books the counted one with quantity 1.
        Scannen("1234567890124")
        Assert.Equal({"I|AB12345678|1234567890123|1|"}, Datensaetze())
        Assert.Equal("1234567890124", f.txtTeil.Text)
        Taste(f.txtMenge, Keys.Escape)
    End Sub

    <Fact>
    Public Sub Auslagerung_zu_neuem_Auftrag_schreibt_den_Satz()
        intAuftragsNrG = 41
        Dim m As frmAusMenu = Zeigen(New frmAusMenu())
        m.btnAuftrag.PerformClick()
        Assert.Equal({"Neuer Auftrag?", "Neue Auftragsnummer:  42"}, Meldungen)
        Assert.Equal(intFrmAUGC, intFensterG)

        Dim f As frmAus = Zeigen(New frmAus())
        Assert.Equal("Auftrag", f.txtTyp.Text)
        Scannen("A010203040")
        Scannen("1234567890123")
        f.txtMenge.Text = "2"
        Enter(f.txtMenge)

        Assert.Equal({"VA|42|1234567890123|2|A010203040|"}, Datensaetze())
        Taste(f.txtLP, Keys.Escape)
        Assert.Equal(intFrmAMGC, intFensterG)
        Assert.Equal(2, Meldungen.Count)
    End Sub

    <Fact>
    Public Sub Auslagerung_bucht_beim_naechsten_Scan_mit_Menge_1()
        strAusTypG = "V"
        Dim f As frmAus = Zeigen(New frmAus())

        Scannen("A010203040")
        Scannen("1234567890123")
        Scannen("1234567890124")
        Assert.Equal("A010203040", f.txtLP.Text)
        Scannen("B010203040")

        Assert.Equal({"V|1234567890123|1|A010203040|", "V|1234567890124|1|A010203040|"}, Datensaetze())
        Assert.Equal("B010203040", f.txtLP.Text)
        Taste(f.txtTeil, Keys.Escape)
        Assert.Empty(Meldungen)
    End Sub

    <Fact>
    Public Sub Auftrag_prueft_die_gescannte_Nummer()
        strAusTypG = "A"
        intAuftragsNrG = 2
        Dim f As frmAusAuftrag = Zeigen(New frmAusAuftrag())

        Scannen("abc")
        Scannen("3")
        Assert.Equal({"Die Auftragsnummer ist nicht numerisch.", "Die Auftragsnummer ist unzulässig."}, Meldungen)
        Scannen("1", Function() Not f.Visible)

        Assert.Equal(1, intAktAuftragsNrG)
        Assert.Equal(intFrmAUGC, intFensterG)
    End Sub
End Class
