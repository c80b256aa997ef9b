' Stand-in for Symbol.Barcode, the scanner SDK of the handheld, which can't be had here.
' Each line of the program's standard input is one scanned label. A line is delivered while a
' read is pending, on the thread that started the read (the UI thread, as on the device).
' Only the members that clsBCReader calls.
Namespace Symbol.Barcode

    Public Enum ReaderDataTypes
        Text
    End Enum

    Public Enum ReaderDataLengths
        MaximumLabel
    End Enum

    Public Class ReaderData
        Public Sub New(ByVal pTyp As ReaderDataTypes, ByVal pLaenge As ReaderDataLengths)
        End Sub

        Public Property Text As String = ""
    End Class

    Public Class Reader
        Public Event ReadNotify As EventHandler

        ' The line reader on standard input and the one reader whose read waits for a label.
        Private Shared ReadOnly Sperre As New Object
        Private Shared Eingabe As Threading.Thread
        Private Shared Wartend As Reader

        Private blnAktiv As Boolean
        Private myData As ReaderData
        Private myLetzte As ReaderData
        Private myContext As Threading.SynchronizationContext

        ' On the device the actions hang off the reader; here the reader does them itself.
        Public ReadOnly Property Actions As Reader
            Get
                Return Me
            End Get
        End Property

        Public Sub Enable()
            SyncLock Sperre
                blnAktiv = True
                If Eingabe Is Nothing Then
                    Eingabe = New Threading.Thread(AddressOf EingabeLesen) With {.IsBackground = True}
                    Eingabe.Start()
                End If
            End SyncLock
        End Sub

        Public Sub Disable()
            Flush()
            blnAktiv = False
        End Sub

        Public Sub Read(ByVal pData As ReaderData)
            If Not blnAktiv Then Throw New InvalidOperationException("Der Scanner ist nicht aktiviert.")
            SyncLock Sperre
                myData = pData
                myContext = If(Threading.SynchronizationContext.Current, New Threading.SynchronizationContext())
                Wartend = Me
                Threading.Monitor.PulseAll(Sperre)
            End SyncLock
        End Sub

        ' Cancels the pending read; a label already on its way to it is dropped.
        Public Sub Flush()
            SyncLock Sperre
                myData = Nothing
                If Wartend Is Me Then Wartend = Nothing
            End SyncLock
        End Sub

        Public Function GetNextReaderData() As ReaderData
            Return myLetzte
        End Function

        Public Sub Dispose()
            Disable()
        End Sub

        Private Sub Melden(ByVal pData As Object)
            SyncLock Sperre
                If pData IsNot myData Then Exit Sub
                myData = Nothing
                myLetzte = CType(pData, ReaderData)
            End SyncLock
            RaiseEvent ReadNotify(Me, EventArgs.Empty)
        End Sub

        Private Shared Sub EingabeLesen()
            Do
                Dim strZeile As String = Console.In.ReadLine()
                If strZeile Is Nothing Then Exit Do
                SyncLock Sperre
                    Do While Wartend Is Nothing
                        Threading.Monitor.Wait(Sperre)
                    Loop
                    Dim myLeser As Reader = Wartend
                    Wartend = Nothing
                    myLeser.myData.Text = strZeile
                    myLeser.myContext.Post(AddressOf myLeser.Melden, myLeser.myData)
                End SyncLock
            Loop
        End Sub
    End Class

End Namespace
