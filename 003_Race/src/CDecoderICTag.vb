Imports System.IO.Ports
Imports System.Text

''' <summary>
''' Reads fixed-size binary frames from a serial decoder. It drops repeat reads of a tag unless they
''' come more than 300 raw time units after its last accepted read. It queues the remaining reads as
''' PassingDataMylaps for the processing thread that starts on connect.
''' </summary>
Public Class CDecoderICTag
    Inherits CDecoder_Base
    ''' <summary>
    ''' Created once in the constructor and reused across reconnects, because SerialConnect
    ''' reconfigures it each time, so ComPortName never sees Nothing.
    ''' </summary>
    Protected SerialPortDecoder As SerialPort

    Public Overrides ReadOnly Property DecoderTypeCode As DecoderType
        Get
            Return DecoderType.ICTag
        End Get
    End Property
    Protected Overrides ReadOnly Property RawDataFilePrefix As String
        Get
            Return "ictag-raw-data"
        End Get
    End Property
    Public Overrides ReadOnly Property ComPortName As String
        Get
            ' Reports the name set by the last SerialConnect, even after SerialClose.
            Return SerialPortDecoder.PortName
        End Get
    End Property

    Public Sub New(pMode As AppModeType)

        MyBase.New(pMode)
        SerialPortDecoder = New SerialPort
        ' This timer only drives timeout checks. RaceStart starts it through SetStartTimeForStart,
        ' and then it fires every 5000 ms.
        AddHandler TimerTimeDataProcess.Elapsed, AddressOf TimeDataProcess
        TimerTimeDataProcess.Interval = 5000
    End Sub
    ''' <summary>
    ''' Keyed by the tag ID as BitConverter text, for example bytes 01 A2 00 FF give "01-A2-00-FF".
    ''' It is cleared on each RaceStart, so the first read of a tag after a start always counts.
    ''' </summary>
    Private lastPassTimeList As New CICTagLastPassTimeList
    ''' <summary>
    ''' Runs on the port's event thread and keeps consuming frames while bytes remain, so one event
    ''' can handle several frames. Every failure is appended to Exception.log and does not
    ''' propagate.
    ''' </summary>
    Private Sub SerialPortDecoder_DataReceived(sender As Object, e As SerialDataReceivedEventArgs)

        Try

            While DirectCast(sender, SerialPort).IsOpen And
                DirectCast(sender, SerialPort).BytesToRead > 0

                Dim cmdCode As Int32 = DirectCast(sender, SerialPort).ReadByte()

                ' Only &HA3 falls through to frame parsing. &H5F and &HAA are consumed as single
                ' bytes, and any other byte is logged and skipped, so the loop moves forward one
                ' byte at a time until it meets &HA3.
                Select Case cmdCode
                    Case &H5F
                        Continue While
                    Case &HA3
                        'データ受信処理で実行
                    Case &HAA
                        Continue While
                    Case Else
                        My.Computer.FileSystem.WriteAllText("Exception.log",
                            Now.ToString + " SerialPortDecoder_DataReceived-CmdCodeError cmdCode " +
                            cmdCode.ToString("X") + vbNewLine, True, Encoding.ASCII)
                        Continue While
                End Select

                ' Waits for the whole 10-byte body (1 length, 4 ID, 4 time, 1 trailing byte) so
                ' that each of the four Read calls below gets its full count.
                While True
                    If DirectCast(sender, SerialPort).BytesToRead >= 10 Then
                        Exit While
                    End If
                    Threading.Thread.Sleep(10)
                End While

                Dim dataLen As Byte() = New Byte(0) {}
                DirectCast(sender, SerialPort).Read(dataLen, 0, 1)

                Dim ID As Byte() = New Byte(3) {}
                DirectCast(sender, SerialPort).Read(ID, 0, 4)

                Dim time As Byte() = New Byte(3) {}
                DirectCast(sender, SerialPort).Read(time, 0, 4)

                Dim lastByte As Byte() = New Byte(0) {}
                DirectCast(sender, SerialPort).Read(lastByte, 0, 1)

                ' 11 matches the command byte plus the ten bytes just read. On any other value the
                ' whole input buffer is discarded and the handler returns, so frames queued behind
                ' the bad one are lost and reading resumes on the next DataReceived event.
                If dataLen(0) <> 11 Then
                    'フレームデータが壊れている
                    My.Computer.FileSystem.WriteAllText("Exception.log",
                        Now.ToString + " SerialPortDecoder_DataReceived-DataLengthError " + vbNewLine, True,
                        Encoding.ASCII)
                    My.Computer.FileSystem.WriteAllText("Exception.log",
                        Now.ToString +
                        " SerialPortDecoder_DataReceived cmdCode: " + cmdCode.ToString("X") + " " +
                        BitConverter.ToString(dataLen) + " " +
                        BitConverter.ToString(ID) + " " +
                        BitConverter.ToString(time) + " " +
                        (BitConverter.ToInt32(time, 0) / 100).ToString("0.00") + vbNewLine, True, Encoding.ASCII)
                    My.Computer.FileSystem.WriteAllText("Exception.log",
                        Now.ToString + " SerialPortDecoder_DataReceived BytesToRead: " +
                        DirectCast(sender, SerialPort).BytesToRead.ToString + vbNewLine, True, Encoding.ASCII)
                    DirectCast(sender, SerialPort).DiscardInBuffer()
                    My.Computer.FileSystem.WriteAllText("Exception.log",
                        Now.ToString + " SerialPortDecoder_DataReceived Buffer Clear" + vbNewLine, True,
                        Encoding.ASCII)
                    Exit Sub
                End If

                ' Only reads that pass the repeat filter reach the raw log and the queue. The log
                ' shows the time divided by 100, for example 1234 prints as 12.34.
                If ChkPassTime(BitConverter.ToString(ID), BitConverter.ToInt32(time, 0)) Then
                    WriteRawDataFile(BitConverter.ToString(dataLen) + " " +
                       BitConverter.ToString(ID) + " " +
                       BitConverter.ToString(time) + " " +
                       (BitConverter.ToInt32(time, 0) / 100).ToString("0.00"))

                    ' Decoder ID, sequence number, hit count and signal strength are fixed values,
                    ' because the frame carries only an ID and a time.
                    Dim tmpPassingData As New PassingDataMylaps With
                        {
                            .ReciveDateTime = Now,
                            .DecoderID = 0,
                            .RecordSeqNum = 0UI,
                            .TransponderNumber = BitConverter.ToString(ID),
                            .NumberOfHit = 100,
                            .SignalStrength = 100
                        }
                    Dim tmpTime As Int32 = BitConverter.ToInt32(time, 0)
                    ' 214748364 is Int32.MaxValue divided by 10, so the Int32 multiplication below
                    ' cannot overflow. Larger values are logged and not queued.
                    If Math.Abs(tmpTime) < 214748364 Then
                        ' Scales the raw count by 10, for example 1234 becomes 12340.
                        tmpPassingData.TimeInSeconds = tmpTime * 10
                        DecoderIDMylaps = tmpPassingData.DecoderID
                        PassDataQ.Enqueue(tmpPassingData)
                    Else
                        My.Computer.FileSystem.WriteAllText("Exception.log",
                            Now.ToString +
                            " SerialPortDecoder_DataReceived-PassTimeError cmdCode: " + cmdCode.ToString("X") + " " +
                            BitConverter.ToString(dataLen) + " " +
                            BitConverter.ToString(ID) + " " +
                            BitConverter.ToString(time) + " " +
                            (BitConverter.ToInt32(time, 0) / 100).ToString("0.00") + vbNewLine, True,
                            Encoding.ASCII)
                    End If
                End If
            End While
        Catch ex As Exception
            My.Computer.FileSystem.WriteAllText("Exception.log",
                Now.ToString + " SerialPortDecoder_DataReceived " + ex.Message + vbNewLine, True, Encoding.ASCII)
        End Try
    End Sub

    Private Sub RaceStartCmdSend()
        ' Both RaceStart and SerialConnect send the stop command immediately before this one.
        SerialPortDecoder.Write("1" + Chr(4) + Chr(1) + Chr(52))
    End Sub

    Private Sub RaceStopCmdSend()
        SerialPortDecoder.Write("2" + Chr(3) + Chr(49))
    End Sub

    ''' <summary>
    ''' Resets the start time and clears the per-tag filter before commanding the decoder, so reads
    ''' that arrive after the commands are checked against an empty list.
    ''' </summary>
    Public Overrides Sub RaceStart(Optional pEvent As CEvent = Nothing)
        MyBase.RaceStart(pEvent)
        SetStartTimeForStart()
        lastPassTimeList.Clear()
        RaceStopCmdSend()
        RaceStartCmdSend()

    End Sub
    Private Sub SetStartTimeForStart()
        ' Passes 0 as the start time. TimeDataProcess later measures elapsed time against
        ' StartTimeInfoNow.StartedAt using the PC clock.
        SetStartTimeInfo(0, True)
        TimerTimeDataProcess.Start()
    End Sub

    ''' <summary>
    ''' Returns False when Open fails: after a message box for access or I/O errors, and silently
    ''' for InvalidOperationException. The handler, the processing thread and the decoder commands
    ''' are set up only after a successful open.
    ''' </summary>
    Public Overrides Function SerialConnect(Optional pComPortName As String = "") As Boolean

        '受信データQをクリア
        PassDataQClear()

        ' 既に開かれている場合はシリアルポート閉じます
        If SerialPortDecoder.IsOpen Then
            ' SerialClose also detaches the handler and joins the processing thread, so the new
            ' thread started below never runs beside the old one.
            SerialClose()
        End If

        ' シリアルポートの接続設定
        With SerialPortDecoder
            .BaudRate = 38400 '通信速度38400
            .Parity = Parity.None 'パリティビットなし
            .StopBits = StopBits.One 'ストップビット1
            .DataBits = 8 'データビット8
            .Handshake = Handshake.None '制御プロトコルなし
            .NewLine = vbCrLf ' バッファプロパティをCr+Lfまで

            ' Comポート名はコントロール値
            .PortName = pComPortName

            .ReadTimeout = 10000
            .RtsEnable = True
        End With
        Try
            ' シリアルポートを開く
            SerialPortDecoder.Open()
        Catch ex As InvalidOperationException
            Return False
        Catch ex As UnauthorizedAccessException
            MessageBox.Show("Comポートをほかのアプリケーションが使用中です", "info", MessageBoxButtons.OK,
                MessageBoxIcon.Information)
            Return False
        Catch ex2 As IO.IOException
            MessageBox.Show("Comポートが見つかりません", "info", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False

        End Try

        ' Paired with the RemoveHandler in SerialClose, which runs before any open port is
        ' reopened.
        AddHandler SerialPortDecoder.DataReceived, AddressOf SerialPortDecoder_DataReceived
        ' PassDataProcess reads this flag. SerialClose clears it and then joins the thread.
        _passDataProgress = True
        threadPassDataProcess = New Threading.Thread(New Threading.ThreadStart(AddressOf PassDataProcess))
        threadPassDataProcess.Start()
        WriteRawDataFile("データ処理を開始しました。")
        RaceStopCmdSend()
        RaceStartCmdSend()
        _DecoderConnected = True
        Return True
    End Function

    Public Overrides Sub SerialClose()

        ' Detaching first stops new frames from being queued while the processing thread is being
        ' stopped.
        RemoveHandler SerialPortDecoder.DataReceived, AddressOf SerialPortDecoder_DataReceived
        _passDataProgress = False
        If threadPassDataProcess IsNot Nothing Then
            If threadPassDataProcess.IsAlive Then
                threadPassDataProcess.Join()
            End If
        End If
        WriteRawDataFile("データ処理を停止しました。")
        SerialPortDecoder.Close()
        _DecoderConnected = False
        ResetStartTimeInfo()

    End Sub
    ''' <summary>
    ''' Accepts a read when the tag has no stored time (-1) or when the new time is more than 300
    ''' past the stored one, and only then stores the new time. Rejected reads do not move the
    ''' window. For example, with 1000 stored, 1300 is rejected and 1301 is accepted and becomes the
    ''' stored time.
    ''' </summary>
    Public Function ChkPassTime(pSerialNum As String, pPassTime As Int32)
        Dim retChk As Boolean = False

        Dim lastPassTime As Int32 = lastPassTimeList.GetPassTimeBySerialNum(pSerialNum)
        ' 初回、または前回の通過から3秒を超えた場合のみ通過として扱う
        If lastPassTime = -1 Or lastPassTime + 300 < pPassTime Then
            retChk = True
            lastPassTimeList.SetPassTimeBySerialNum(pSerialNum, pPassTime)
        End If
        Return retChk
    End Function
    Private Sub TimeDataProcess(sender As Object, e As EventArgs)
        ' Elapsed PC-clock milliseconds since StartedAt, converted to Integer, for example 65.5 s
        ' after the start gives 65500.
        Dim currentTime As Integer = (Now - StartTimeInfoNow.StartedAt).TotalMilliseconds
        RequestTimeOutChk(currentTime)
    End Sub

End Class
