Imports System.Net.Sockets
Imports System.Text


''' <summary>
''' Talks to a decoder over TCP using text records. A receive thread splits incoming text on
''' endMarker, parses passing, status and time records into queues, and writes queued commands on
''' the same socket. Timers then drain the queues and watch for status records.
''' </summary>
Public Class CDecoderMylapsLAN
    Inherits CDecoder_Base

    ''' <summary>
    ''' Set when the TCP connection opens and cleared in SerialClose, so it is empty while
    ''' disconnected.
    ''' </summary>
    Private _ConnectedIPAddress As String = ""
    Public Overrides ReadOnly Property DecoderTypeCode As DecoderType
        Get
            Return DecoderType.MylapsLAN
        End Get
    End Property
    Protected Overrides ReadOnly Property RawDataFilePrefix As String
        Get
            Return "mylaps-lan-raw-data"
        End Get
    End Property
    Public Overrides ReadOnly Property ConnectedIPAddress As String
        Get
            Return _ConnectedIPAddress
        End Get

    End Property

    ''' <summary>
    ''' Used with My.Settings.decoderIPAdd in ReceiveData, so a change takes effect on the next
    ''' connect.
    ''' </summary>
    Public Property Port As Integer = 5100
    Public Property IsRunning As Boolean = False
    Private receiveThread As Threading.Thread
    ''' <summary>
    ''' Held around each dequeue-and-write so that one command is written whole before the next send
    ''' starts.
    ''' </summary>
    Private sendLock = New Object()
    ''' <summary>
    ''' Loop condition of ReceiveData. SerialConnect sets it before starting the thread, and
    ''' SerialClose clears it and then joins the thread.
    ''' </summary>
    Private _portOpen As Boolean = False

    Public Sub New(pMode As AppModeType)

        MyBase.New(pMode)
        AddHandler TimerTimeDataProcess.Elapsed, AddressOf TimeDataProcess
        ' The status timer starts in SerialConnect and drains status records into the noise
        ' statistics.
        AddHandler TimerStatusDataProcess.Elapsed, Sub() StatusDataProcess()
        AddHandler TimerSentGetTimeCmd.Elapsed, Sub() SendGetTimeCmd()

        ' While this timer runs, it enqueues a time request every 5000 ms.
        TimerSentGetTimeCmd.Interval = 5000
        AddHandler TimerWatchDog.Elapsed, AddressOf WatchDogProcess
        ' 10000 * 0.8 gives 8000 ms, the window in which at least one status record must arrive.
        TimerWatchDog.Interval = 10000 * 0.8

    End Sub


    ''' <summary>
    ''' Runs one TCP session on its own thread, reading, parsing and sending in a single loop polled
    ''' every 1 ms. It ends when _portOpen is cleared or the socket fails, and the Using blocks then
    ''' dispose the stream and the client.
    ''' </summary>
    Private Sub ReceiveData()

        WriteRawDataFile("ReceiveData Start")

        Try
            Using client = New TcpClient(My.Settings.decoderIPAdd, Port)
                WriteRawDataFile($"ReceiveData connected {My.Settings.decoderIPAdd}:{Port}")
                _ConnectedIPAddress = My.Settings.decoderIPAdd
                Using stream = client.GetStream()

                    Dim sb = New StringBuilder()
                    Dim data = New [Byte](1024) {}

                    While _portOpen

                        ' Reads only when bytes are waiting, so the loop never blocks and can
                        ' still check _portOpen and send.
                        If stream.DataAvailable Then
                            '↓受信処理
                            Dim readLen As Integer = stream.Read(data, 0, data.Length)

                            If readLen > 0 Then
                                Dim tmpData As [String] = Encoding.UTF8.GetString(data, 0, readLen)
                                sb.Append(tmpData)

                                ' Splits out every complete record and keeps the tail. For
                                ' example, with "A" + endMarker + "B" buffered, "A" is parsed and
                                ' "B" waits for the next read.
                                While sb.ToString().Contains(endMarker)
                                    Dim ret As Integer = sb.ToString().IndexOf(endMarker)
                                    Dim tmpstr As [String] = sb.ToString().Substring(0, ret)
                                    WriteRawDataFile(tmpstr)
                                    ' A malformed record is logged and dropped without ending the
                                    ' session.
                                    Try
                                        EnqueueData(tmpstr)
                                    Catch ex As Exception
                                        PostExceptionLog("EnqueueData", ex.Message)
                                    End Try
                                    sb.Remove(0, ret + endMarker.Length)
                                End While
                            End If
                            '↑受信処理
                        End If
                        'End of If 受信処理

                        '↓送信処理
                        If SendDataQ.Count > 0 Then
                            'ロックをかける
                            SyncLock sendLock
                                Dim tmpSend As String = vbNullString
                                SendDataQ.TryDequeue(tmpSend)
                                Dim rawData As Byte() = Encoding.UTF8.GetBytes(tmpSend + endMarker)
                                stream.Write(rawData, 0, rawData.Length)
                                WriteRawDataFile(tmpSend)
                            End SyncLock
                        End If
                        '↑送信処理

                        Threading.Thread.Sleep(1)
                    End While

                End Using
            End Using
        Catch e As SocketException
            ' Marks the decoder disconnected and lets the thread end. A later SerialConnect sees
            ' the dead thread, closes and reconnects.
            _DecoderConnected = False
            If (e.ErrorCode = SocketError.HostNotFound) Then
                MsgBox("Cannot connect to decoder")
            Else
                MsgBox(e.Message)
            End If
            WriteRawDataFile(e.Message)
        Catch e As Exception
            MsgBox(e.Message)
            WriteRawDataFile(e.Message)
        End Try
        WriteRawDataFile("ReceiveData Exit")
    End Sub

    ''' <summary>
    ''' Spaces become tabs so both separators split the same way. Field 0 holds the prefix, and the
    ''' character at index 1 selects a passing ("@"), status ("#") or time ("$") record. A record
    ''' that is too short or has non-numeric fields throws to the caller.
    ''' </summary>
    Private Sub EnqueueData(tmpStr As String)
        tmpStr = tmpStr.Replace(" ", ControlChars.Tab)

        If tmpStr.Substring(1, 1) = "@" Then
            '#Passing
            Dim tmpData = New PassingDataMylaps() With
            {
                .ReciveDateTime = Now,
                .DecoderID = CInt(tmpStr.Split(ControlChars.Tab)(1)),
                .RecordSeqNum = CUInt(tmpStr.Split(ControlChars.Tab)(2)),
                .TransponderNumber = tmpStr.Split(ControlChars.Tab)(3),
                .TimeInSeconds = CLng(tmpStr.Split(ControlChars.Tab)(4) * 1000),
                .NumberOfHit = CInt(tmpStr.Split(ControlChars.Tab)(5)),
                .SignalStrength = CInt(tmpStr.Split(ControlChars.Tab)(6))
            }

            DecoderIDMylaps = tmpData.DecoderID

            PassDataQ.Enqueue(tmpData)
        ElseIf tmpStr.Substring(1, 1) = "#" Then
            '#Status
            Dim tmpData As StatusDataMylaps = New StatusDataMylaps With
            {
                .ReciveDateTime = Now,
                .DecoderID = CInt(tmpStr.Split(ControlChars.Tab)(1)),
                .RecordSeqNum = CUInt(tmpStr.Split(ControlChars.Tab)(2)),
                .NoiseValue = CInt(tmpStr.Split(ControlChars.Tab)(3))
            }

            DecoderIDMylaps = tmpData.DecoderID

            StatusDataQMylaps.Enqueue(tmpData)
            ' Status records are the only input in this class that sets the connected flag, and
            ' they also feed the watchdog.
            _DecoderConnected = True
            WatchDogClear = True

        ElseIf tmpStr.Substring(1, 1) = "$" Then
            ' Keeps only replies whose third field is 10, matching the 10 that SendGetTimeCmd
            ' sends.
            If CInt(tmpStr.Split(ControlChars.Tab)(3)) = 10 Then
                Dim tmpData As TimeDataMylaps = New TimeDataMylaps With
                {
                    .ReciveDateTime = Now,
                    .DecoderID = CInt(tmpStr.Split(ControlChars.Tab)(1)),
                    .RecordSeqNum = CUInt(tmpStr.Split(ControlChars.Tab)(2)),
                    .TimeInSeconds = CLng(tmpStr.Split(ControlChars.Tab)(4) * 1000)
                }
                DecoderIDMylaps = tmpData.DecoderID
                TimeDataQMylaps.Enqueue(tmpData)
            End If
        End If
    End Sub

    Private Sub SendGetTimeCmd()

        ' Requests the time from the decoder whose ID was parsed last. The reply returns as a "$"
        ' record.
        SendDataQ.Enqueue(Chr(1) + "?;" + DecoderIDMylaps.ToString + ";0;10;")
    End Sub

    Public Overrides Sub RaceStart(Optional pEvent As CEvent = Nothing)
        MyBase.RaceStart(pEvent)
        SetStartTimeForStart()
    End Sub

    ''' <summary>
    ''' Clears the start info so that TimeDataProcess adopts the next time record it dequeues as the
    ''' start.
    ''' </summary>
    Private Sub SetStartTimeForStart()
        ResetStartTimeInfo()
        SendGetTimeCmd()
        TimerTimeDataProcess.Start()
    End Sub

    ''' <summary>
    ''' Always returns True. If already running it returns at once; otherwise the threads and timers
    ''' start, and any connection failure shows up later in ReceiveData.
    ''' </summary>
    Public Overrides Function SerialConnect(Optional pComPortName As String = "") As Boolean

        '受信データQをクリア
        PassDataQClear()

        ' AndAlso keeps receiveThread from being read while _portOpen is False, when it may still
        ' be Nothing.
        If _portOpen AndAlso receiveThread.IsAlive Then
            '既に接続済みの場合
            Return True
        ElseIf _portOpen Then
            '受信スレッドが終了している場合は閉じてから接続し直す
            SerialClose()
        End If
        _portOpen = True

        receiveThread = New Threading.Thread(New Threading.ThreadStart(AddressOf ReceiveData))
        receiveThread.Start()
        WriteRawDataFile("データ受信を開始しました。")

        _passDataProgress = True
        threadPassDataProcess = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf PassDataProcess))
        threadPassDataProcess.Start()
        WriteRawDataFile("データ処理を開始しました。")
        TimerStatusDataProcess.Start()
        TimerWatchDog.Start()

        Return True
    End Function

    Private Sub SerialWrite(pStr As String)

        Try
            SendDataQ.Enqueue(Chr(1) + pStr)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Does nothing unless the port is open. It stops the receive thread first, which closes the
    ''' socket, then the processing thread, then the time-request and watchdog timers.
    ''' </summary>
    Public Overrides Sub SerialClose()

        '両スレッドの終了を確認して破棄
        If _portOpen Then
            _portOpen = False
            If receiveThread IsNot Nothing Then
                If receiveThread.IsAlive Then
                    receiveThread.Join()
                End If
            End If
            WriteRawDataFile("データ受信を停止しました。")
            _passDataProgress = False
            If threadPassDataProcess IsNot Nothing Then
                If threadPassDataProcess.IsAlive Then
                    threadPassDataProcess.Join()
                End If
            End If
            WriteRawDataFile("データ処理を停止しました。")
            TimerSentGetTimeCmd.Stop()
            TimerWatchDog.Stop()
            _DecoderConnected = False

            'すぐにクリアしたいので一応消す
            _ConnectedIPAddress = ""

            ResetStartTimeInfo()
        End If

    End Sub
    ''' <summary>
    ''' Drains queued time records. While no start is set, the first record sets it and ends this
    ''' tick; each later record is checked against request timeouts in decoder time.
    ''' </summary>
    Private Sub TimeDataProcess(sender As Object, e As EventArgs)

        Try
            Dim tmpData As TimeDataMylaps = Nothing
            While TimeDataQMylaps.Count > 0
                TimeDataQMylaps.TryDequeue(tmpData)
                If tmpData IsNot Nothing Then

                    If Not StartTimeInfoNow.IsSet Then
                        SetStartTimeInfo(tmpData.TimeInSeconds, False)
                        Exit While
                    End If

                    RequestTimeOutChk(tmpData.TimeInSeconds)
                End If
            End While
        Catch ex As Exception
            PostExceptionLog("TimeDataProcess", ex.Message)

        End Try

    End Sub
    Private Sub StatusDataProcess()

        'NOISEはTimer動かさず来るだけなので＆端末側で「$1 ?;1;0;3」と送ってやったら動いたので
        While StatusDataQMylaps.Count > 0
            Dim tmpData As StatusDataMylaps = Nothing
            StatusDataQMylaps.TryDequeue(tmpData)
            ' Each status record feeds mNoise, whose last, max, min, average and count values
            ' build the string below.
            mNoise.SetData(tmpData.NoiseValue)
        End While

        _noiseStatStr = "Last:" + mNoise.DataLast.ToString + " Max:" + mNoise.DataMax.ToString + " Min:" + mNoise.DataMin.ToString + " Ave:" + mNoise.DataAve.ToString + " CN:" + mNoise.DataCont.ToString

    End Sub
    ''' <summary>
    ''' Runs every 8000 ms. If a status record arrived since the last tick, the flag is cleared and
    ''' Stop then Start restarts the interval; otherwise the decoder is marked disconnected until
    ''' the next status record sets it again.
    ''' </summary>
    Private Sub WatchDogProcess(sender As Object, e As EventArgs)

        If WatchDogClear Then
            WatchDogClear = False
            TimerWatchDog.Stop()
            TimerWatchDog.Start()
            WriteRawDataFile("WatchDogProcess: WatxhDogClear => True")
        Else
            _DecoderConnected = False
            WriteRawDataFile("WatchDogProcess: WatxhDogClear => False")
        End If
    End Sub
End Class
