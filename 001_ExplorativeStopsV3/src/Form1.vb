' Connects to a serial device that answers <ID> with ID_001_ready, then takes in 34-byte frames
' from five three-axis sensors, writes them raw to a file and plots one combined magnitude live.
' Each frame is '<', fifteen big-endian signed 16-bit values, then '>' CR LF, and each value is
' divided by 6842. DataReceivedHandler runs on the serial thread and feeds received bytes to the
' file and to byteList under mSyncObj; Timer1 empties byteList into DrawValue on the UI thread. A
' zero calibration on BackgroundWorker1 averages frames into the fifteen offset fields, which
' DrawValue subtracts and Start writes to the file header. mStatus gates every button: connect,
' optionally calibrate, then start and stop.
Imports System.ComponentModel
Imports System.IO.Ports
Imports System.Threading

Public Class Form1


    ''' <summary>
    ''' Connect moves DISSCONECTED to CONECTED, Start moves CONECTED to STARTED and back, and
    ''' calibration holds LOCKED until the worker completes, which blocks all three buttons.
    ''' </summary>
    Enum STATUS
        DISSCONECTED = 0
        CONECTED = 1
        STARTED = 2
        LOCKED = 3
    End Enum

    Private mStatus As STATUS = STATUS.DISSCONECTED
    Private mSerial As SerialPort
    Private mIsCalibrated As Boolean = False
    Private mFileName As String = ""

    Private mFileWriter As System.IO.BinaryWriter = Nothing

    ''' <summary>
    ''' Calibration offsets per sensor and axis, in the same scaled units as the decoded readings.
    ''' They stay 0 until a calibration succeeds, so DrawValue then plots uncorrected magnitudes.
    ''' </summary>
    Private mXoff1 As Single
    Private mYoff1 As Single
    Private mZoff1 As Single
    Private mXoff2 As Single
    Private mYoff2 As Single
    Private mZoff2 As Single
    Private mXoff3 As Single
    Private mYoff3 As Single
    Private mZoff3 As Single
    Private mXoff4 As Single
    Private mYoff4 As Single
    Private mZoff4 As Single
    Private mXoff5 As Single
    Private mYoff5 As Single
    Private mZoff5 As Single

    '---- drawings
    Private Const IMG_W As Integer = 1000
    Private Const IMG_H As Integer = 214
    ''' <summary>
    ''' One bitmap is redrawn in place for every plotted frame and reassigned to PictureBox1.
    ''' </summary>
    Private bmp As New Bitmap(IMG_W, IMG_H)
    ''' <summary>
    ''' Holds IMG_W samples, with index 0 the newest.
    ''' </summary>
    Private values(IMG_W - 1) As Double

    ''' <summary>
    ''' Bytes received but not yet plotted, filled by the serial thread and emptied by the timer;
    ''' every access goes through mSyncObj.
    ''' </summary>
    Private byteList As New List(Of Byte)
    Private mSyncObj = New Object

    ''' <summary>
    ''' Closing is refused only while measuring, so the log file is always closed through the Stop
    ''' path.
    ''' </summary>
    Private Sub Form1_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        If mStatus = STATUS.STARTED Then
            MessageBox.Show("Please end the current measurement first.")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Plots at most one frame per tick; how often this runs depends on Timer1's interval.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        DrawValue()
    End Sub

    ''' <summary>
    ''' Acts on the current state: it probes ports when disconnected, disconnects when connected,
    ''' refuses while measuring, and does nothing while calibration holds LOCKED.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If mStatus = STATUS.DISSCONECTED Then
            ' connect
            Button1.Text = "..."
            Button1.Invalidate()
            Button1.Refresh()

            ' Ports are tried in the order returned, and the first one whose reply matches wins.
            Dim list() As String = SerialPort.GetPortNames
            For Each port As String In list
                ' try connecting
                Try
                    mSerial = New SerialPort
                    mSerial.PortName = port
                    mSerial.BaudRate = 500000
                    mSerial.WriteBufferSize = 34
                    mSerial.ReadBufferSize = 68000
                    mSerial.ReadTimeout = 100
                    mSerial.WriteTimeout = 100
                    ' 34 bytes is the length of one frame, so DataReceived is raised about once
                    ' per frame.
                    mSerial.ReceivedBytesThreshold = 34
                    mSerial.Open()

                    mSerial.WriteLine("<STOP>")
                    mSerial.WriteLine("<ID>")
                    ' ReadLine waits up to 100 ms for a line ending in LF. A timeout throws, is
                    ' caught, and that port is skipped.
                    Dim response As String = mSerial.ReadLine()

                    ' The device may end its reply with CR before the LF, so CR is stripped before
                    ' the compare.
                    If response.Replace(vbCr, "") = "ID_001_ready" Then
                        mStatus = STATUS.CONECTED
                        Exit For
                    End If
                Catch ex As Exception

                Finally
                    ' A port that did not answer as the device is closed before the next one is tried.
                    If mStatus <> STATUS.CONECTED Then mSerial.Dispose()
                End Try
            Next


            If mStatus = STATUS.CONECTED Then
                ' connect was successful
                Button1.Text = "Disconnect"
                Label1.Text = "Port: " & mSerial.PortName & " - connected!"
            Else
                MessageBox.Show("Connection failed." & vbCrLf & "No Device found...")
                Button1.Text = "Connect"
                ' A failed probe leaves no port, so later SerialStop and Start calls are never
                ' reached without a connection.
                mSerial = Nothing
            End If

        ElseIf mStatus = STATUS.CONECTED Then
            ' disconnect from the device
            ' ----------------------------------
            If mSerial.IsOpen Then
                ' The device is told to stop and given 500 ms before pending input is dropped and
                ' the port closed.
                mSerial.WriteLine("<STOP>")
                Thread.Sleep(500)
                mSerial.DiscardInBuffer()
                mSerial.Close()
                mSerial.Dispose()
            End If
            mSerial = Nothing
            ' delete the label
            Button1.Text = "Connect"
            Label1.Text = "Port:"
            mStatus = STATUS.DISSCONECTED
        ElseIf mStatus = STATUS.STARTED Then
            MessageBox.Show("Please end the current measurement first.")
        End If
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread, not the UI thread, so byteList is shared only under the lock.
    ''' The same bytes go to both the file and the plot buffer.
    ''' </summary>
    Private Sub DataReceivedHandler(sender As Object, e As SerialDataReceivedEventArgs)
        Dim ser As SerialPort = CType(sender, SerialPort)
        Dim count As Integer = ser.BytesToRead
        ' With count 0 this declares an empty array, so nothing is written or added.
        Dim data(count - 1) As Byte
        ' Read may return fewer bytes than BytesToRead reported; only those are kept.
        count = ser.Read(data, 0, count)
        ReDim Preserve data(count - 1)
        ' write to file
        Try
            ' Frame bytes are written raw after the header, with no length prefix, unlike the
            ' header strings.
            mFileWriter.Write(data, 0, count)
        Catch

        End Try

        SyncLock mSyncObj
            byteList.AddRange(data)
        End SyncLock
    End Sub

    Private Sub DrawValue()
        Dim data() As Byte

        SyncLock mSyncObj
            ' Below 50 bytes the data is left in the list for the next tick. At 34 bytes per
            ' frame, this means at least one full frame is likely present.
            If byteList.Count < 50 Then
                Exit Sub
            End If
            ' A snapshot is taken and the list cleared under the lock, so the serial thread can
            ' keep appending while parsing runs.
            data = byteList.ToArray()
            byteList.Clear()
        End SyncLock

        Dim l As Integer = data.Length
        Dim i As Integer = 0
        Dim startI As Integer = 0

        Dim b, b2, b3, b4 As Byte
        Dim sensorData(29) As Byte

        ' look for data
        While i < l - 33
            startI = i
            b = data(i) : i += 1
            ' 60 is '<', the frame start.
            If b = 60 Then
                Array.Copy(data, i, sensorData, 0, 30)

                ' Big-endian signed value: CShort keeps the shift in 16 bits, so bytes 0x01,0x02
                ' give 258/6842 ≈ 0.0377, and 0xFF,0xFF gives -1/6842.
                Dim xAcc1 As Single = (CShort(sensorData(0)) << 8 Or sensorData(1)) / 6842
                Dim yAcc1 As Single = (CShort(sensorData(2)) << 8 Or sensorData(3)) / 6842
                Dim zAcc1 As Single = (CShort(sensorData(4)) << 8 Or sensorData(5)) / 6842
                Dim xAcc2 As Single = (CShort(sensorData(6)) << 8 Or sensorData(7)) / 6842
                Dim yAcc2 As Single = (CShort(sensorData(8)) << 8 Or sensorData(9)) / 6842
                Dim zAcc2 As Single = (CShort(sensorData(10)) << 8 Or sensorData(11)) / 6842
                Dim xAcc3 As Single = (CShort(sensorData(12)) << 8 Or sensorData(13)) / 6842
                Dim yAcc3 As Single = (CShort(sensorData(14)) << 8 Or sensorData(15)) / 6842
                Dim zAcc3 As Single = (CShort(sensorData(16)) << 8 Or sensorData(17)) / 6842
                Dim xAcc4 As Single = (CShort(sensorData(18)) << 8 Or sensorData(19)) / 6842
                Dim yAcc4 As Single = (CShort(sensorData(20)) << 8 Or sensorData(21)) / 6842
                Dim zAcc4 As Single = (CShort(sensorData(22)) << 8 Or sensorData(23)) / 6842
                Dim xAcc5 As Single = (CShort(sensorData(24)) << 8 Or sensorData(25)) / 6842
                Dim yAcc5 As Single = (CShort(sensorData(26)) << 8 Or sensorData(27)) / 6842
                Dim zAcc5 As Single = (CShort(sensorData(28)) << 8 Or sensorData(29)) / 6842

                i += 30
                ' i now points just past the 30 data bytes, at the expected '>' CR LF.
                b2 = data(i) : b3 = data(i + 1) : b4 = data(i + 2) : i += 3
                ' 62, 13 and 10 are '>', CR and LF. Only a frame with this exact trailer is
                ' plotted.
                If b2 = 62 AndAlso b3 = 13 AndAlso b4 = 10 Then
                    ' Length of each sensor's offset-corrected vector. With zero offsets this is
                    ' the raw magnitude.
                    Dim sm1 As Double = Math.Sqrt((xAcc1 - mXoff1) * (xAcc1 - mXoff1) + (yAcc1 - mYoff1) * (yAcc1 - mYoff1) + (zAcc1 - mZoff1) * (zAcc1 - mZoff1))
                    Dim sm2 As Double = Math.Sqrt((xAcc2 - mXoff2) * (xAcc2 - mXoff2) + (yAcc2 - mYoff2) * (yAcc2 - mYoff2) + (zAcc2 - mZoff2) * (zAcc2 - mZoff2))
                    Dim sm3 As Double = Math.Sqrt((xAcc3 - mXoff3) * (xAcc3 - mXoff3) + (yAcc3 - mYoff3) * (yAcc3 - mYoff3) + (zAcc3 - mZoff3) * (zAcc3 - mZoff3))
                    Dim sm4 As Double = Math.Sqrt((xAcc4 - mXoff4) * (xAcc4 - mXoff4) + (yAcc4 - mYoff4) * (yAcc4 - mYoff4) + (zAcc4 - mZoff4) * (zAcc4 - mZoff4))
                    Dim sm5 As Double = Math.Sqrt((xAcc5 - mXoff5) * (xAcc5 - mXoff5) + (yAcc5 - mYoff5) * (yAcc5 - mYoff5) + (zAcc5 - mZoff5) * (zAcc5 - mZoff5))

                    ' shift all values in index so that we can add the latest value at index = 0
                    '---- draw to image

                    For k As Integer = IMG_W - 1 To 1 Step -1
                        values(k) = values(k - 1)
                    Next
                    ' One value per frame, the root of the sum of all five squared sensor
                    ' magnitudes. For example, sm1 = 3, sm2 = 4 and the rest 0 give 5.
                    values(0) = Math.Sqrt((sm1 * sm1) + (sm2 * sm2) + (sm3 * sm3) + (sm4 * sm4) + (sm5 * sm5))

                    Dim points(IMG_W - 1) As Point
                    For k As Integer = 0 To points.Length - 1
                        points(k).X = k
                        ' Baseline y = 200, at 20 pixels per unit: 1.0 plots at y = 180 and 10 at
                        ' y = 0. Larger values go above the image.
                        points(k).Y = 200 - CInt(values(k) * 20)
                    Next


                    Dim p As New Pen(Color.FromArgb(244, 182, 232), 5)
                    Dim pGrid As New Pen(Color.FromArgb(207, 215, 218), 5)

                    Using g As Graphics = Graphics.FromImage(bmp)
                        g.Clear(Color.Transparent)
                        ' The grid draws a baseline, a vertical axis and nine ticks at y = 180
                        ' down to 20, one per unit of the plot scale.
                        g.DrawLine(pGrid, 0, 200, IMG_W, 200)
                        g.DrawLine(pGrid, 3, 0, 3, IMG_H)

                        For k As Integer = 1 To 9
                            g.DrawLine(pGrid, 0, 200 - (k * 20), 10, 200 - (k * 20))
                        Next


                        g.DrawLines(p, points)
                    End Using
                    p.Dispose()
                    pGrid.Dispose()

                    PictureBox1.BackgroundImage = bmp
                    PictureBox1.BackgroundImageLayout = ImageLayout.Zoom
                    PictureBox1.Invalidate()
                    PictureBox1.Update()
                    ' Only the first valid frame in the snapshot is plotted. The bytes after it
                    ' are not put back, as byteList was already cleared.
                    Exit While
                Else
                    ' On a bad trailer the scan resumes one byte after the '<', so a real frame
                    ' start inside the rejected bytes is still found.
                    i = startI + 1
                End If
            End If
        End While

    End Sub

    ''' <summary>
    ''' Start and Stop share this button. Starting needs a connection, and stopping needs a running
    ''' measurement.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        'start
        If mStatus = STATUS.CONECTED Then
            If mIsCalibrated = False Then
                If MessageBox.Show("The device has not been calibrated. Would you still like to start the measurement?", "Device not calibrated!", MessageBoxButtons.YesNo) = DialogResult.No Then
                    Exit Sub
                End If
            End If

            Using sfd As New SaveFileDialog()
                sfd.Filter = "Explorative Stops Data (*.esd)|*.esd"
                If sfd.ShowDialog() = DialogResult.OK Then
                    '' we have a file
                    mFileWriter = New System.IO.BinaryWriter(System.IO.File.Open(sfd.FileName, IO.FileMode.Create))
                    mFileWriter.Flush()

                    ' calibration
                    Dim data As String = ""
                    ' Header with one line per sensor holding its x;y;z offsets, then a blank line
                    ' and a Start line. The number format follows the current culture.
                    data = "calibration" & vbCrLf
                    data &= "Sensor1;" & mXoff1.ToString() & ";" & mYoff1.ToString() & ";" & mZoff1.ToString() & vbCrLf
                    data &= "Sensor2;" & mXoff2.ToString() & ";" & mYoff2.ToString() & ";" & mZoff2.ToString() & vbCrLf
                    data &= "Sensor3;" & mXoff3.ToString() & ";" & mYoff3.ToString() & ";" & mZoff3.ToString() & vbCrLf
                    data &= "Sensor4;" & mXoff4.ToString() & ";" & mYoff4.ToString() & ";" & mZoff4.ToString() & vbCrLf
                    data &= "Sensor5;" & mXoff5.ToString() & ";" & mYoff5.ToString() & ";" & mZoff5.ToString() & vbCrLf
                    data &= vbCrLf

                    ' start
                    data &= "Start;" & Now.ToShortDateString & ";" & Now.ToLongTimeString
                    data &= vbCrLf

                    ' write data to file
                    mFileWriter.Write(data)

                    ' serial stop - everything in buffer is discarded
                    SerialStop()

                    ' The handler is attached before <START> is sent, so the first frames reach
                    ' the file.
                    AddHandler mSerial.DataReceived, AddressOf DataReceivedHandler
                    mSerial.WriteLine("<START>")

                    'start drawing
                    Timer1.Start()

                    ' and mark the button
                    Button2.BackColor = Color.FromArgb(197, 28, 109)
                    Button2.Text = "Stop"
                    mStatus = STATUS.STARTED
                End If
            End Using


        ElseIf mStatus = STATUS.STARTED Then
            'stop
            RemoveHandler mSerial.DataReceived, AddressOf DataReceivedHandler
            SerialStop()
            Timer1.Stop()

            ' write stop
            mFileWriter.Write("End;" & Now.ToShortDateString & ";" & Now.ToLongTimeString & vbCrLf)
            mFileWriter.Close()

            Button2.BackColor = Color.FromArgb(57, 56, 56)
            Button2.Text = "Start"
            mStatus = STATUS.CONECTED
        ElseIf mStatus = STATUS.DISSCONECTED Then
            MessageBox.Show("No device connected.")
        Else
            ' do nothing
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' calibrate flat
        If mStatus = STATUS.CONECTED Then
            ' Setting LOCKED before the worker starts stops the other buttons from using the port
            ' while DoWork reads it.
            If (BackgroundWorker1.IsBusy = False) Then
                mStatus = STATUS.LOCKED
                Button3.Text = "..."
                BackgroundWorker1.RunWorkerAsync()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on a worker thread and reads the port directly with ReadByte, with no DataReceived
    ''' handler attached. Any exception, including a 100 ms read timeout, reaches RunWorkerCompleted
    ''' as e.Error.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        SerialStop()
        mSerial.WriteLine("<START>")
        ' The device streams for one second, and only the bytes already buffered after this wait
        ' are counted for the average.
        Thread.Sleep(1000)

        Dim b1 As Byte        ' bytes of one line
        Dim b2, b3, b4 As Byte

        ' A snapshot of the buffered count, so frames arriving during parsing are not included.
        Dim bytesToRead As Integer = mSerial.BytesToRead
        Dim ptr As Integer = 0
        Dim sensorData(29) As Byte

        Dim xAcc1, yAcc1, zAcc1, xAcc2, yAcc2, zAcc2, xAcc3, yAcc3, zAcc3, xAcc4, yAcc4, zAcc4, xAcc5, yAcc5, zAcc5 As Double
        Dim xAcc1Avg As New List(Of Double)
        Dim yAcc1Avg As New List(Of Double)
        Dim zAcc1Avg As New List(Of Double)
        Dim xAcc2Avg As New List(Of Double)
        Dim yAcc2Avg As New List(Of Double)
        Dim zAcc2Avg As New List(Of Double)
        Dim xAcc3Avg As New List(Of Double)
        Dim yAcc3Avg As New List(Of Double)
        Dim zAcc3Avg As New List(Of Double)
        Dim xAcc4Avg As New List(Of Double)
        Dim yAcc4Avg As New List(Of Double)
        Dim zAcc4Avg As New List(Of Double)
        Dim xAcc5Avg As New List(Of Double)
        Dim yAcc5Avg As New List(Of Double)
        Dim zAcc5Avg As New List(Of Double)

        ' cnt counts the bytes consumed from the port, and ptr takes its value after each step to
        ' end the loop at bytesToRead.
        Dim cnt As Integer = 0

        While ptr < bytesToRead
            b1 = mSerial.ReadByte() : cnt += 1
            If b1 = 60 Then   ' 60 = <
                For i As Integer = 0 To 29
                    sensorData(i) = mSerial.ReadByte() : cnt += 1
                Next

                xAcc1 = (CShort(sensorData(0)) << 8 Or sensorData(1)) / 6842
                yAcc1 = (CShort(sensorData(2)) << 8 Or sensorData(3)) / 6842
                zAcc1 = (CShort(sensorData(4)) << 8 Or sensorData(5)) / 6842
                xAcc2 = (CShort(sensorData(6)) << 8 Or sensorData(7)) / 6842
                yAcc2 = (CShort(sensorData(8)) << 8 Or sensorData(9)) / 6842
                zAcc2 = (CShort(sensorData(10)) << 8 Or sensorData(11)) / 6842
                xAcc3 = (CShort(sensorData(12)) << 8 Or sensorData(13)) / 6842
                yAcc3 = (CShort(sensorData(14)) << 8 Or sensorData(15)) / 6842
                zAcc3 = (CShort(sensorData(16)) << 8 Or sensorData(17)) / 6842
                xAcc4 = (CShort(sensorData(18)) << 8 Or sensorData(19)) / 6842
                yAcc4 = (CShort(sensorData(20)) << 8 Or sensorData(21)) / 6842
                zAcc4 = (CShort(sensorData(22)) << 8 Or sensorData(23)) / 6842
                xAcc5 = (CShort(sensorData(24)) << 8 Or sensorData(25)) / 6842
                yAcc5 = (CShort(sensorData(26)) << 8 Or sensorData(27)) / 6842
                zAcc5 = (CShort(sensorData(28)) << 8 Or sensorData(29)) / 6842

                b2 = mSerial.ReadByte()
                b3 = mSerial.ReadByte()
                b4 = mSerial.ReadByte() : cnt += 3
                ' Only frames with the '>' CR LF trailer add to the fifteen lists, so all lists
                ' keep the same length.
                If b2 = 62 AndAlso b3 = 13 AndAlso b4 = 10 Then
                    xAcc1Avg.Add(xAcc1)
                    yAcc1Avg.Add(yAcc1)
                    zAcc1Avg.Add(zAcc1)
                    xAcc2Avg.Add(xAcc2)
                    yAcc2Avg.Add(yAcc2)
                    zAcc2Avg.Add(zAcc2)
                    xAcc3Avg.Add(xAcc3)
                    yAcc3Avg.Add(yAcc3)
                    zAcc3Avg.Add(zAcc3)
                    xAcc4Avg.Add(xAcc4)
                    yAcc4Avg.Add(yAcc4)
                    zAcc4Avg.Add(zAcc4)
                    xAcc5Avg.Add(xAcc5)
                    yAcc5Avg.Add(yAcc5)
                    zAcc5Avg.Add(zAcc5)

                Else
                    cnt = ptr + 1
                End If
            End If
            ptr = cnt
        End While

        ' With no valid frame there is nothing to average: the calibration fails and the offsets stay.
        If xAcc1Avg.Count = 0 Then
            Throw New IO.InvalidDataException("No valid frame arrived.")
        End If

        ' calculate average
        ' -------------------------------------------------------------------------------------------------------------
        mXoff1 = 0
        mYoff1 = 0
        mZoff1 = 0
        mXoff2 = 0
        mYoff2 = 0
        mZoff2 = 0
        mXoff3 = 0
        mYoff3 = 0
        mZoff3 = 0
        mXoff4 = 0
        mYoff4 = 0
        mZoff4 = 0
        mXoff5 = 0
        mYoff5 = 0
        mZoff5 = 0
        ' Each offset is the mean of its axis. For example, x1 readings 0.01, 0.02 and 0.03 give
        ' mXoff1 = 0.02.
        For i As Integer = 0 To xAcc1Avg.Count - 1
            mXoff1 += xAcc1Avg(i)
            mYoff1 += yAcc1Avg(i)
            mZoff1 += zAcc1Avg(i)
            mXoff2 += xAcc2Avg(i)
            mYoff2 += yAcc2Avg(i)
            mZoff2 += zAcc2Avg(i)
            mXoff3 += xAcc3Avg(i)
            mYoff3 += yAcc3Avg(i)
            mZoff3 += zAcc3Avg(i)
            mXoff4 += xAcc4Avg(i)
            mYoff4 += yAcc4Avg(i)
            mZoff4 += zAcc4Avg(i)
            mXoff5 += xAcc5Avg(i)
            mYoff5 += yAcc5Avg(i)
            mZoff5 += zAcc5Avg(i)
        Next
        ' The count is at least 1 here, as a run with no valid frame ended above.
        mXoff1 /= xAcc1Avg.Count
        mYoff1 /= xAcc1Avg.Count
        mZoff1 /= xAcc1Avg.Count
        mXoff2 /= xAcc1Avg.Count
        mYoff2 /= xAcc1Avg.Count
        mZoff2 /= xAcc1Avg.Count
        mXoff3 /= xAcc1Avg.Count
        mYoff3 /= xAcc1Avg.Count
        mZoff3 /= xAcc1Avg.Count
        mXoff4 /= xAcc1Avg.Count
        mYoff4 /= xAcc1Avg.Count
        mZoff4 /= xAcc1Avg.Count
        mXoff5 /= xAcc1Avg.Count
        mYoff5 /= xAcc1Avg.Count
        mZoff5 /= xAcc1Avg.Count
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' The state is set back to CONECTED before SerialStop, because SerialStop only acts in
        ' CONECTED or STARTED. This drains the stream the worker started.
        mStatus = STATUS.CONECTED
        SerialStop()
        ' A read that timed out, or no valid frame: the calibration is not done and nothing changes.
        If e.Error IsNot Nothing Then
            Button3.Text = "Zero calibration"
            MessageBox.Show("Calibration failed." & vbCrLf & e.Error.Message)
            Exit Sub
        End If
        ' The labels show the offsets for sensors 1 to 5, rounded to two decimals.
        Label5.Text = Math.Round(mXoff1, 2).ToString & " / " & Math.Round(mYoff1, 2).ToString & " / " & Math.Round(mZoff1, 2).ToString
        Label9.Text = Math.Round(mXoff2, 2).ToString & " / " & Math.Round(mYoff2, 2).ToString & " / " & Math.Round(mZoff2, 2).ToString
        Label13.Text = Math.Round(mXoff3, 2).ToString & " / " & Math.Round(mYoff3, 2).ToString & " / " & Math.Round(mZoff3, 2).ToString
        Label7.Text = Math.Round(mXoff4, 2).ToString & " / " & Math.Round(mYoff4, 2).ToString & " / " & Math.Round(mZoff4, 2).ToString
        Label11.Text = Math.Round(mXoff5, 2).ToString & " / " & Math.Round(mYoff5, 2).ToString & " / " & Math.Round(mZoff5, 2).ToString

        ' Set only on success. Start then skips its not-calibrated prompt, and the file header
        ' holds these offsets.
        mIsCalibrated = True
        Button3.Text = "Zero calibration"
        MessageBox.Show("Calibration done!")
    End Sub

    ''' <summary>
    ''' Does nothing in DISSCONECTED or LOCKED. It also sends no &lt;STOP&gt; when no byte is
    ''' waiting.
    ''' </summary>
    Private Sub SerialStop()
        ' stop the incoming data. discard until no more data is to read. This can take some multiples of 500ms
        If mStatus = STATUS.CONECTED Or mStatus = STATUS.STARTED Then
            While mSerial.BytesToRead <> 0
                mSerial.WriteLine("<STOP>")
                mSerial.DiscardInBuffer()
                Thread.Sleep(500)
            End While
        End If
    End Sub
End Class
