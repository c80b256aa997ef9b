Namespace PowerManagement

    ''' <summary>
    ''' Takes the device's power notifications from coredll on a message queue that a background
    ''' thread reads. Each one raises PowerNotify on that thread, and GetNextPowerInfo hands them
    ''' out in order.
    ''' </summary>
    Public Class PowerManager
        Public Event PowerNotify(ByVal sender As Object, ByVal e As EventArgs)

        Public Enum PowerNotification
            PBT_POWERINFOCHANGE = &H8
        End Enum

        Public Enum SystemPowerState
            POWER_STATE_SUSPEND = &H200000
        End Enum

        ''' <summary>
        ''' SysStatusChange is the power-info message, the same as PBT_POWERINFOCHANGE.
        ''' </summary>
        Public Enum PowerMessage
            SysStatusChange = PowerNotification.PBT_POWERINFOCHANGE
        End Enum

        Public Enum PowerFlag
            SysBkupBattery = &H1
        End Enum

        ''' <summary>
        ''' A POWER_BROADCAST as it comes off the queue, with its POWER_BROADCAST_POWER_INFO.
        ''' </summary>
        Public Structure PowerInfo
            Public Message As UInt32
            Public Flags As UInt32
            Private Length, NumLevels, BatteryLifeTime, BatteryFullLifeTime, BackupBatteryLifeTime, BackupBatteryFullLifeTime As UInt32
            Private ACLineStatus, BatteryFlag As Byte
            Public BatteryLifePercent As Byte
            Private BackupBatteryFlag, BackupBatteryLifePercent As Byte
        End Structure

        Private Structure MSGQUEUEOPTIONS
            Public dwSize, dwFlags, dwMaxMessages, cbMaxMessage, bReadAccess As Integer
        End Structure

        Private Declare Function CreateMsgQueue Lib "coredll.dll" (ByVal lpszName As IntPtr, ByRef lpOptions As MSGQUEUEOPTIONS) As IntPtr
        Private Declare Function ReadMsgQueue Lib "coredll.dll" (ByVal hMsgQ As IntPtr, ByRef lpBuffer As PowerInfo, ByVal cbBufferSize As Integer, ByRef lpNumberOfBytesRead As Integer, ByVal dwTimeout As Integer, ByRef pdwFlags As Integer) As Boolean
        Private Declare Function CloseMsgQueue Lib "coredll.dll" (ByVal hMsgQ As IntPtr) As Boolean
        Private Declare Function RequestPowerNotifications Lib "coredll.dll" (ByVal hMsgQ As IntPtr, ByVal Flags As Integer) As IntPtr
        Private Declare Function StopPowerNotifications Lib "coredll.dll" (ByVal h As IntPtr) As Boolean

        Private Const intWarteMs As Integer = 500
        Private Shared ReadOnly intGroesse As Integer = Marshal.SizeOf(GetType(PowerInfo))

        Private hMsgQueue As IntPtr
        Private hNotifications As IntPtr
        Private blnEnde As Boolean
        Private ReadOnly myInfos As New Collections.Generic.Queue(Of PowerInfo)

        Public Sub EnableNotifications()
            Dim myOptionen As New MSGQUEUEOPTIONS With {.dwSize = Marshal.SizeOf(GetType(MSGQUEUEOPTIONS)), .cbMaxMessage = intGroesse, .bReadAccess = 1}
            hMsgQueue = CreateMsgQueue(IntPtr.Zero, myOptionen)
            hNotifications = RequestPowerNotifications(hMsgQueue, PowerNotification.PBT_POWERINFOCHANGE)
            Dim myThread As New Threading.Thread(AddressOf Lesen) With {.IsBackground = True}
            myThread.Start()
        End Sub

        ' Ends after Dispose. Each wait in coredll is short, since under Mono a thread that waits
        ' in native code keeps the program from ending.
        Private Sub Lesen()
            Dim myInfo As PowerInfo
            Dim intGelesen, intFlags As Integer
            Do Until blnEnde
                If ReadMsgQueue(hMsgQueue, myInfo, intGroesse, intGelesen, intWarteMs, intFlags) Then
                    SyncLock myInfos
                        myInfos.Enqueue(myInfo)
                    End SyncLock
                    RaiseEvent PowerNotify(Me, EventArgs.Empty)
                End If
            Loop
        End Sub

        Public Function GetNextPowerInfo() As PowerInfo
            SyncLock myInfos
                If myInfos.Count = 0 Then Return New PowerInfo
                Return myInfos.Dequeue()
            End SyncLock
        End Function

        ''' <summary>
        ''' Stops the notifications without waiting for the thread, whose PowerNotify handlers
        ''' Invoke onto the UI thread that calls this.
        ''' </summary>
        Public Sub Dispose()
            blnEnde = True
            StopPowerNotifications(hNotifications)
            CloseMsgQueue(hMsgQueue)
        End Sub
    End Class

End Namespace
