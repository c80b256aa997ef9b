Imports System.IO

Module modGlobals
    'Globale Variable und Klassen deklarieren
    'Globale Konstanten
    'Version
    Public Const strVersionGC As String = "1.01"
    Public Const strStandGC As String = "07.02.07 / XX"

    'Sonstige Konstanten
    Public Const ENTER As Char = ChrW(13)
    ''' <summary>
    ''' FALSCH is 1, not the Boolean True (-1), so compare status values with OK and FALSCH, not
    ''' with True or False.
    ''' </summary>
    Public Const FALSCH As Integer = 1
    Public Const LZ As Char = " "c
    Public Const OK As Integer = 0
    Public Const TRENNZ As Char = ";"c

    'Konstanten für Formularsbezeichnungen 
    Public Const D200 As Integer = 200 'FrmAnmeldung
    Public Const D210 As Integer = 210 'FrmAbmeldung
    Public Const D500 As Integer = 500 'FrmHauptMenu
    Public Const D510 As Integer = 510 'frmAusMenu
    Public Const D1000 As Integer = 1000 'FrmImage-Upload
    Public Const D1010 As Integer = 1010 'frmInfo
    Public Const F2000 As Integer = 2000 'frmEin
    Public Const F2100 As Integer = 2100 'frmAus
    Public Const F2500 As Integer = 2500 'frmInv
    Public Const F2800 As Integer = 2800 'frmSenden

    'Ende
    'Konstanten für Spaltenbezeichnungen (Ids)
    Public Const intLPGC As Integer = 1
    Public Const intTeilGC As Integer = 2
    Public Const intMengeGC As Integer = 3
    Public Const intAuftragGC As Integer = 4
    Public Const intImageIDGC As Integer = 5

    'Konstanten für Meldungen etc.
    'Begriffe
    Public Const ABMELDUNG As String = "Abmeldung"
    Public Const AUFTRAG As String = "Auftrag"
    Public Const AUFTRAGSNUMMER As String = "Auftragsnummer"
    Public Const AUSLAGERUNG As String = "Auslagerung"
    Public Const EINLAGERUNG As String = "Einlagerung"
    Public Const HAUPTMENUE As String = "Hauptmenü"
    Public Const IMAGE_UPLOAD As String = "Image-Upload"
    Public Const INVENTUR As String = "Inventur"
    Public Const NEUE_AUFTRAGSNUMMER As String = "Neue Auftragsnummer:  "
    Public Const NEUE_RECHNUNG As String = "Neue Rechnung?"
    Public Const NEUE_RECHNUNGSNUMMER As String = "Neue Rechnungsnummer:  "
    Public Const NEUER_AUFTRAG As String = "Neuer Auftrag?"
    Public Const PASSWORT As String = "Passwort :"
    Public Const PROGRAMMENDE As String = "Programmende"
    Public Const PROGRAMMSTART As String = "Programmstart"
    Public Const SENDEN As String = "Senden"
    Public Const UMLAGERUNG As String = "Umlagerung"


    'Sätze
    Public Const AUFTRAGSNR_NICHT_NUMERISCH As String = "Die Auftragsnummer ist nicht numerisch."
    Public Const AUFTRAGSNR_UNZULAESSIG As String = "Die Auftragsnummer ist unzulässig."
    Public Const LAGERPLATZ_FALSCH As String = "Der Lagerplatz ist falsch."
    Public Const MENGE_FALSCH As String = "Die Menge ist unzulässig."
    Public Const MENGE_NICHT_NUMERISCH As String = "Die Menge ist nicht numerisch."
    Public Const PASSWORT_NICHT_KORREKT As String = "Das Passwort ist nicht korrekt."
    Public Const RECHNR_UNZULAESSIG As String = "Die Rechnungsnummer ist unzulässig."
    Public Const TEILENR_FALSCH As String = "Die Teilenummer ist falsch."

    'Ende

    'Globale Variable deklarieren
    Public blnStartG As Boolean 'True, wenn Programm durch Tab indem 1. Feld über Aufruf gestartet
    Public intAuftragsNrG As Integer 'Auftragsnummer
    Public intAktAuftragsNrG As Integer 'Auftragsnummer, um Möglichkeit für "abbrechen" zu bieten
    Public intFensterG As Integer '1. Programmfenster
    Public intRechNrG As Integer
    Public intAktRechNrG As Integer
    ''' <summary>
    ''' Assigned in Main. Because it is WithEvents, any handler declared with Handles myScanner
    ''' follows whichever instance is assigned here.
    ''' </summary>
    Public WithEvents myScanner As clsBCReader 'Klasse für Scanner
    Public myReaderData As Symbol.Barcode.ReaderData
    Public strAusTypG As String 'Auslagerungstyp:AUSLAGERUNG oder UMLAGERUNG
    Public strDateiPfadG As String 'Ordner in dem die Datei liegt
    Public strSatzG As String      ' Datensatz für bcReader
    Public strUmTypG As String


    ''' <summary>
    ''' 27 is the ASCII code of the Esc key. Any other code returns False.
    ''' </summary>
    Function CheckForEsc(ByVal pKeyAscii As Integer) As Boolean
        'Abfrage ob Esc-Taste betätigt wurde
        If pKeyAscii = 27 Then CheckForEsc = True Else CheckForEsc = False
    End Function
    ''' <summary>
    ''' Pass True before long work and False afterwards to restore the default cursor.
    ''' </summary>
    Sub ShowCursor(ByVal pAnzeige As Boolean)
        'Regelt die Darstellung des Sanduhrcursors
        If pAnzeige = True Then
            System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        Else : System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Appends strSatzG as one line to the data file and creates the file if it does not exist.
    ''' strSatzG must be complete before the call.
    ''' </summary>
    Sub WriteRec()
        Dim oStreamWriter As System.IO.StreamWriter

        'Datei zum Ergänzen
        oStreamWriter = New System.IO.StreamWriter(strDateiPfadG, True)
        oStreamWriter.WriteLine(strSatzG)
        ' Close flushes the buffered line to the file. Without it the record can be lost.
        oStreamWriter.Close()

    End Sub
End Module
