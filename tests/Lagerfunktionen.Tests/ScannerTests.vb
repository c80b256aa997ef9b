''' <summary>
''' Drives the input screens with scans and typed keys, then checks the records booked into the data
''' file, the messages shown and the screen left in intFensterG. Scannen puts a label on the
''' scanner's input and waits until myReaderData changes, which happens once the form has taken the
''' label and started its next read, so the steps run one after another. A typed value goes straight
''' into Text, and Enter raises KeyPress with ENTER.
''' </summary>
Public Class ScannerTests
    Inherits Bildschirmtest

    <Fact>
    Public Sub Einlagerung_schreibt_den_gescannten_Satz()
        Dim f As frmEin = Zeigen(New frmEin())

        ' Thirteen digits are taken as a part number.
        Scannen("1234567890123")
        f.txtMenge.Text = "5"
        Enter(f.txtMenge)
        ' The location scan completes the record that the part and quantity began.
        Scannen("AB12345678")
        ' A quantity typed without Enter, or scanned, stands in the record.
        Scannen("1234567890124")
        f.txtMenge.Text = "6"
        Scannen("AB12345679")
        Scannen("1234567890125")
        Scannen("7")
        Scannen("AB12345670")

        ' Each record is E, part, quantity and location, each closed by a bar, in the order
        ' booked.
        Assert.Equal({"E|1234567890123|5|AB12345678|", "E|1234567890124|6|AB12345679|", "E|1234567890125|7|AB12345670|"}, Datensaetze())
        ' Escape leaves the screen with intFrmMEGC in intFensterG.
        Taste(f.txtTeil, Keys.Escape)
        Assert.Equal(intFrmMEGC, intFensterG)
        Assert.Empty(Meldungen)
    End Sub

    <Fact>
    Public Sub Einlagerung_prueft_die_Laengen()
        Dim f As frmEin = Zeigen(New frmEin())

        ' A nine-character part number is refused and the part field is emptied.
        Scannen("123456789")
        Assert.Equal({"Die Teilenummer ist falsch."}, Meldungen)
        Assert.Equal("", f.txtTeil.Text)
        Scannen("1234567890123")
        ' Seven digits in the quantity are refused as unzulässig, not as non-numeric.
        Scannen("1234567")
        Assert.Equal("Die Menge ist unzulässig.", Meldungen.Last())
        Enter(f.txtMenge)
        Assert.Equal("Die Menge ist nicht numerisch.", Meldungen.Last())
        ' A location scanned into the quantity books the part with quantity 1.
        Scannen("AB12345678")
        Assert.Equal({"E|1234567890123|1|AB12345678|"}, Datensaetze())
        ' The location field is focused here so that the next scan lands in it; a five-character
        ' location is refused.
        f.txtLP.Focus()
        Scannen("AB123")
        Assert.Equal("Der Lagerplatz ist falsch.", Meldungen.Last())
        Taste(f.txtLP, Keys.Escape)
    End Sub

    <Fact>
    Public Sub Inventur_schreibt_den_gezaehlten_Satz_und_behaelt_den_Lagerplatz()
        Dim f As frmInv = Zeigen(New frmInv())

        ' The location comes first and stays for every part counted after it.
        Scannen("AB12345678")
        Scannen("1234567890123")
        f.txtMenge.Text = "4"
        Enter(f.txtMenge)
        ' A scanned quantity, or one typed before the next scan, stands in the record.
        Scannen("1234567890124")
        Scannen("3")
        Scannen("1234567890125")
        f.txtMenge.Text = "5"
        ' This scan books part 125 with the typed 5; part 126 stays pending and is not written.
        Scannen("1234567890126")

        ' Inventory records are I, location, part and quantity.
        Assert.Equal({"I|AB12345678|1234567890123|4|", "I|AB12345678|1234567890124|3|", "I|AB12345678|1234567890125|5|"}, Datensaetze())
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
        ' With 41 as the last order number, the button asks first; the timer answers Yes, and the
        ' new order is 41 + 1 = 42.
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
        ' A quantity typed before the next location, or scanned, stands in the record.
        Scannen("A010203040")
        Scannen("1234567890124")
        f.txtMenge.Text = "3"
        Scannen("B010203040")
        Scannen("1234567890125")
        Scannen("7")

        ' Order records are VA, order 42, part, quantity and location.
        Assert.Equal({"VA|42|1234567890123|2|A010203040|", "VA|42|1234567890124|3|A010203040|", "VA|42|1234567890125|7|B010203040|"}, Datensaetze())
        Taste(f.txtLP, Keys.Escape)
        ' Here Escape returns to intFrmAMGC, not intFrmMEGC.
        Assert.Equal(intFrmAMGC, intFensterG)
        Assert.Equal(2, Meldungen.Count)
    End Sub

    <Fact>
    Public Sub Auslagerung_bucht_beim_naechsten_Scan_mit_Menge_1()
        ' With type V the records carry no order number.
        strAusTypG = "V"
        Dim f As frmAus = Zeigen(New frmAus())

        Scannen("A010203040")
        Scannen("1234567890123")
        Scannen("1234567890124")
        Assert.Equal("A010203040", f.txtLP.Text)
        ' The new location books the pending part 124 with quantity 1, then becomes the current
        ' location.
        Scannen("B010203040")

        Assert.Equal({"V|1234567890123|1|A010203040|", "V|1234567890124|1|A010203040|"}, Datensaetze())
        Assert.Equal("B010203040", f.txtLP.Text)
        Taste(f.txtTeil, Keys.Escape)
        Assert.Empty(Meldungen)
    End Sub

    <Fact>
    Public Sub Auslagerung_prueft_die_Menge()
        strAusTypG = "V"
        Dim f As frmAus = Zeigen(New frmAus())

        Scannen("A010203040")
        Scannen("1234567890123")
        ' An empty quantity counts as non-numeric, just like x.
        For Each strMenge As String In {"", "x"}
            f.txtMenge.Text = strMenge
            Enter(f.txtMenge)
            Assert.Equal("Die Menge ist nicht numerisch.", Meldungen.Last())
        Next
        Assert.False(IO.File.Exists(strDatei))
        ' A part number typed into the quantity books the pending part with quantity 1.
        f.txtMenge.Text = "1234567890124"
        Enter(f.txtMenge)
        Assert.Equal({"V|1234567890123|1|A010203040|"}, Datensaetze())
        Taste(f.txtMenge, Keys.Escape)
    End Sub

    <Fact>
    Public Sub Auftrag_prueft_die_gescannte_Nummer()
        strAusTypG = "A"
        intAuftragsNrG = 2
        Dim f As frmAusAuftrag = Zeigen(New frmAusAuftrag())

        ' abc is non-numeric and 3 lies above the last order number 2; 0 and -3000000000, which is
        ' also outside the Integer range, are both refused as unzulässig.
        Scannen("abc")
        Scannen("3")
        Scannen("0")
        Scannen("-3000000000")
        Assert.Equal({"Die Auftragsnummer ist nicht numerisch.", "Die Auftragsnummer ist unzulässig.", "Die Auftragsnummer ist unzulässig.", "Die Auftragsnummer ist unzulässig."}, Meldungen)
        ' The accepted number closes the screen, so the wait is on the form hiding rather than on
        ' a next read.
        Scannen("1", Function() Not f.Visible)

        Assert.Equal(1, intAktAuftragsNrG)
        Assert.Equal(intFrmAUGC, intFensterG)
    End Sub

    <Fact>
    Public Sub Rechnung_prueft_die_gescannte_Nummer()
        strAusTypG = "R"
        intRechNrG = 2
        Dim f As frmAusAuftrag = Zeigen(New frmAusAuftrag())

        Scannen("-5")
        Scannen("0")
        Assert.Equal({"Die Rechnungsnummer ist unzulässig.", "Die Rechnungsnummer ist unzulässig."}, Meldungen)
        ' 2, equal to intRechNrG, is accepted, so the last number itself is allowed.
        Scannen("2", Function() Not f.Visible)

        Assert.Equal(2, intAktRechNrG)
    End Sub
End Class
