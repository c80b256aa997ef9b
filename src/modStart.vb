''' <summary>
''' Main creates one instance of each form and reuses it on every visit, shows a blank form, creates
''' the scanner object and sets the shared globals. It then runs a loop that shows, as a modal
''' dialog, the form whose code is in intFensterG. The shown form chooses what comes next by setting
''' intFensterG before it closes. The loop ends only when that value becomes intExitGC. After that,
''' Main brings the HHTaskBar window back and disposes all forms and the scanner.
''' </summary>
Module modStart
    'Allgemeine Module zum Lagerprogramm
    '=========================================================

    'Deklarationen
    'Konstanten für Formularsbezeichnungen
    Public Const intFrmAAGC As Integer = 1
    Public Const intFrmAMGC As Integer = 2
    Public Const intFrmAUGC As Integer = 3
    Public Const intFrmEIGC As Integer = 4
    Public Const intFrmINGC As Integer = 5
    Public Const intFrmIVGC As Integer = 6
    Public Const intFrmMEGC As Integer = 7
    Public Const intFrmSEGC As Integer = 8
    Public Const intFrmABGC As Integer = 9
    ''' <summary>
    ''' Value that ends the dispatch loop in Main; the other codes select a form.
    ''' </summary>
    Public Const intExitGC As Integer = 99


    ''' <summary>
    ''' Native calls into coredll.dll; the strings are passed as wide (UTF-16) pointers.
    ''' </summary>
    Public Declare Function FindWindow Lib "coredll.dll" (<MarshalAs(UnmanagedType.LPWStr)> ByVal className As String, <MarshalAs(UnmanagedType.LPWStr)> ByVal windowName As String) As Integer
    Public Declare Function ShowWindow Lib "coredll.dll" (ByVal hWnd As Integer, ByVal nCmdShow As Integer) As Integer
    Public Declare Function EnableWindow Lib "coredll.dll" (ByVal hWnd As Integer, ByVal bEnable As Boolean) As Integer

    Public b_pid As Boolean = True

    'Start
    Public Sub Main()
        Dim frmAbAuftrag As New frmAusAuftrag()
        Dim frmAbmeldung As New frmAbMelden()
        Dim frmAusMenu As New frmAusMenu()
        Dim frmAus As New frmAus()
        Dim frmEin As New frmEin()
        Dim frmInfo As New frmInfo()
        Dim frmInv As New frmInv()
        Dim frmLeer As New frmLeer()
        Dim frmMenu As New frmMenu()
        Dim frmSenden As New frmSenden()

        ' Shown without a dialog so it stays behind the modal forms. No code selects it in the
        ' loop.
        frmLeer.Show()
        'Objekt anlegen: "myScanner", Datentyp: eigene Klasse "clsBCReader"
        myScanner = New clsBCReader()
        '
        'Globale Variable initialisieren
        '
        intFensterG = intFrmINGC
        ' The first dialog is the info form.
        blnStartG = True
        intAuftragsNrG = 0
        intRechNrG = 0
        ' WriteRec appends every record to this file, and Senden hands it to the host.
        strDateiPfadG = "Application\ICS\Daten\Teile.DAT"

        ' There is no Case Else, so after each dialog intFensterG must hold one of the codes above
        ' or intExitGC.
        Do
            Select Case intFensterG
                Case intFrmAAGC
                    'Auftrag für Auslagerung angeben
                    frmAbAuftrag.ShowDialog()
                Case intFrmABGC
                    'Abmeldung
                    frmAbmeldung.ShowDialog()
                Case intFrmAMGC
                    'Auslagerungsmenü
                    frmAusMenu.ShowDialog()
                Case intFrmAUGC
                    'Auslagerung
                    frmAus.ShowDialog()
                Case intFrmEIGC
                    'Einlagerung
                    frmEin.ShowDialog()
                Case intFrmINGC
                    'FrmInfo
                    frmInfo.ShowDialog()
                Case intFrmIVGC
                    'Inventur
                    frmInv.ShowDialog()
                Case intFrmMEGC
                    'Menü Hauptmenü
                    frmMenu.ShowDialog()
                Case intFrmSEGC
                    'Senden
                    frmSenden.ShowDialog()
                Case intExitGC
                    Exit Do
            End Select
        Loop

        ' Bringe die HHTaskBar nach vorne
        Try

            ' Passing Nothing as the window name matches any title, so only the class name is
            ' used. ShowWindow with 1 shows the window normally.
            Dim hwnd As Integer = FindWindow("HHTaskBar", Nothing)
            EnableWindow(hwnd, True)
            ShowWindow(hwnd, 1)

        Catch ex As System.Exception
            MsgBox("Fehler in frmAbMeldung(Ende): " + vbCrLf + "Error:" _
                 + vbCrLf + ex.Message, vbCritical, "Programmende")
        End Try

        ' ======================================================

        frmAbAuftrag.Dispose()
        ' Dispose runs only here, after the loop, because every form instance is reused across
        ' visits.
        frmAbmeldung.Dispose()
        frmAusMenu.Dispose()
        frmAus.Dispose()
        frmEin.Dispose()
        frmInfo.Dispose()

        frmInv.Dispose()
        frmLeer.Dispose()
        frmMenu.Dispose()
        frmSenden.Dispose()
        myScanner.Dispose()


    End Sub

End Module
