<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shows the program's screens in a test as the program does: scans come in as lines of standard
''' input through myScanner, as Main creates it, and each message box is recorded in Meldungen and
''' answered with its first button (OK, Yes), as Enter would. Bediener is handed each other form
''' that is shown, to work it.
''' </summary>
Public MustInherit Class Bildschirmtest
    Implements IDisposable

    Private Shared ReadOnly Etiketten As New Concurrent.BlockingCollection(Of String)
    Protected ReadOnly Meldungen As New List(Of String)
    Protected ReadOnly strDatei As String = IO.Path.GetTempFileName()
    Protected Bediener As Action(Of Form) = Sub(f)
                                            End Sub
    Private WithEvents tmrMeldung As New Timer With {.Interval = 50}

    Private Class Eingabe
        Inherits IO.TextReader

        Public Overrides Function ReadLine() As String
            Return Etiketten.Take()
        End Function
    End Class

    Shared Sub New()
        Console.SetIn(New Eingabe())
    End Sub

    Protected Sub New()
        myScanner = New clsBCReader()
        IO.File.Delete(strDatei)
        strDateiPfadG = strDatei
    End Sub

    Protected Sub Starten()
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        tmrMeldung.Start()
    End Sub

    Protected Function Zeigen(Of T As Form)(ByVal pForm As T) As T
        Starten()
        pForm.Show()
        Warten(Function() pForm.ActiveControl IsNot Nothing AndAlso pForm.ActiveControl.Focused)
        Return pForm
    End Function

    Protected Sub Warten(ByVal pBedingung As Func(Of Boolean))
        Dim datEnde As Date = Now.AddSeconds(10)
        Do Until pBedingung() OrElse Now > datEnde
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Assert.True(pBedingung())
    End Sub

    ''' <summary>
    ''' Waits until the scan has been handled and the next read has started, or until pFertig.
    ''' </summary>
    Protected Sub Scannen(ByVal pEtikett As String, Optional ByVal pFertig As Func(Of Boolean) = Nothing)
        Dim myVorher As Symbol.Barcode.ReaderData = myReaderData
        Etiketten.Add(pEtikett)
        Warten(If(pFertig, Function() myReaderData IsNot myVorher))
    End Sub

    Protected Sub Enter(ByVal pFeld As Control)
        Taste(pFeld, "OnKeyPress", New KeyPressEventArgs(modGlobals.ENTER))
    End Sub

    Protected Sub Druecken(ByVal pFeld As Control, ByVal pKey As Keys)
        Taste(pFeld, "OnPreviewKeyDown", New PreviewKeyDownEventArgs(pKey))
    End Sub

    Protected Sub Taste(ByVal pFeld As Control, ByVal pKey As Keys)
        Taste(pFeld, "OnKeyUp", New KeyEventArgs(pKey))
    End Sub

    Private Sub Taste(ByVal pFeld As Control, ByVal pEreignis As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(pEreignis, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pFeld, {e})
    End Sub

    Protected Function Datensaetze() As String()
        Return IO.File.ReadAllLines(strDatei)
    End Function

    Private Sub tmrMeldung_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrMeldung.Tick
        For Each f As Form In Application.OpenForms.OfType(Of Form)().ToArray()
            If f.GetType().Name = "MessageBoxForm" Then
                Meldungen.Add(CStr(Feld(f, "msgbox_text")))
                CType(Feld(f, "buttons"), Button())(0).PerformClick()
            ElseIf f.Visible Then
                Bediener(f)
            End If
        Next
    End Sub

    Private Shared Function Feld(ByVal f As Form, ByVal pName As String) As Object
        Return f.GetType().GetField(pName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        tmrMeldung.Dispose()
        For Each f As Form In Application.OpenForms.OfType(Of Form)().ToArray()
            f.Dispose()
        Next
        IO.File.Delete(strDatei)
    End Sub
End Class
