''' <summary>
''' Drives the handheld's scanner. New opens it, StartRead reads and raises ScanData for each
''' label read, then reads on until StopRead. Dispose releases the scanner.
''' </summary>
Public Class clsBCReader
    Public Event ScanData(ByVal pData As Symbol.Barcode.ReaderData)

    Private WithEvents myBarcodeReader As Symbol.Barcode.Reader
    Private blnLesen As Boolean

    Public Sub New()
        'Scanner öffnen
        myBarcodeReader = New Symbol.Barcode.Reader()
        myBarcodeReader.Actions.Enable()
    End Sub

    Public Sub StartRead()
        blnLesen = True
        ' myReaderData holds the data of the read in progress.
        myReaderData = New Symbol.Barcode.ReaderData(Symbol.Barcode.ReaderDataTypes.Text, Symbol.Barcode.ReaderDataLengths.MaximumLabel)
        myBarcodeReader.Actions.Read(myReaderData)
    End Sub

    Public Sub StopRead()
        blnLesen = False
        myBarcodeReader.Actions.Flush()
    End Sub

    Private Sub myBarcodeReader_ReadNotify(ByVal sender As Object, ByVal e As EventArgs) Handles myBarcodeReader.ReadNotify
        RaiseEvent ScanData(myBarcodeReader.GetNextReaderData())
        ' A handler may have stopped reading, for example when its form closes.
        If blnLesen Then StartRead()
    End Sub

    Public Sub Dispose()
        'Scanner freigeben
        myBarcodeReader.Actions.Disable()
        myBarcodeReader.Dispose()
    End Sub
End Class
