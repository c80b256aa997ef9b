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
End Class
