''' <summary>
''' Writes three records through WriteRec into the data file, then sends them with frmSenden to a
''' Host folder under the working directory. It checks the host file, the local file and the message
''' for a send that works, a second send with nothing left, and one that fails.
''' </summary>
Public Class SendenTests
    Inherits Bildschirmtest

    Private ReadOnly strSaetze() As String = {"E|1234567890123|5|AB12345678|", "E|1234567890124|1|AB12345678|", "I|AB12345678|1234567890123|4|"}
    Private ReadOnly strHostDatei As String

    Public Sub New()
        ' The tests' .config names the host's import folder Host.
        IO.Directory.CreateDirectory("Host")
        ' The host file has the same name as the temporary data file.
        strHostDatei = IO.Path.Combine("Host", IO.Path.GetFileName(strDatei))
        For Each strSatz As String In strSaetze
            ' WriteRec is called once strSatzG holds the record.
            strSatzG = strSatz
            WriteRec()
        Next
    End Sub

    <Fact>
    Public Sub Senden_uebergibt_die_Saetze_dem_Host()
        Dim f As frmSenden = Zeigen(New frmSenden())
        Assert.Equal("Datensätze: 3", f.lblAnzahl.Text)
        f.btnSenden.PerformClick()

        Assert.Equal({"Es wurden 3 Datensätze gesendet."}, Meldungen)
        Assert.Equal(strSaetze, IO.File.ReadAllLines(strHostDatei))
        Assert.False(IO.File.Exists(strDatei))
        Assert.Equal(intFrmMEGC, intFensterG)

        ' With the local file gone, the count is 0 and the host file keeps its 3 lines.
        f = Zeigen(New frmSenden())
        Assert.Equal("Datensätze: 0", f.lblAnzahl.Text)
        f.btnSenden.PerformClick()
        Assert.Equal("Es sind keine Datensätze zu senden.", Meldungen.Last())
        Assert.Equal(3, IO.File.ReadAllLines(strHostDatei).Length)
    End Sub

    <Fact>
    Public Sub Senden_ohne_Hostordner_behaelt_die_Datei()
        ' Without the folder, AppendAllLines throws, so the local file must stay as it was.
        IO.Directory.Delete("Host", True)
        Dim f As frmSenden = Zeigen(New frmSenden())
        f.btnSenden.PerformClick()

        Assert.StartsWith("Fehler in frmSenden(Senden)", Meldungen.Single())
        Assert.Equal(strSaetze, Datensaetze())
        Assert.Equal(intFrmMEGC, intFensterG)
    End Sub
End Class
