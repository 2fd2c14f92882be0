' Loads a binary recording of five three-axis sensors and plots it in a 1280-by-720 bitmap, one
' sample per pixel column, with a track bar choosing the first sample shown. Loading fills each
' Sensor, then builds mAllSensorsSum as the root of the summed squares of every sensor's GetValue
' per sample, and Devfilter turns that into a smoothed, scaled slope. CalcStops flags samples
' whose magnitude is high while that slope stays near zero, then groups them into ExplorativeStop
' ranges through a small state machine. Draw reads the radio buttons to pick one of four renderers
' that all repaint the shared bitmap. The export menus write that bitmap, the per-sample values or
' the stop list to files.
Imports System.IO

Public Class Form1

    ''' <summary>
    ''' Scratch holder for one sensor's three axis readings while a frame is decoded; TP keeps one
    ''' per sensor and reuses them across frames.
    ''' </summary>
    Public Structure Tupel
        Public X As Double
        Public Y As Double
        Public Z As Double
    End Structure

    Private Const SENSOR_COUNT As Integer = 5
    ''' <summary>
    ''' One Sensor per channel, created in Form1_Load; each load replaces their sample arrays and
    ''' offsets, and the length of index 0 is used as the sample count everywhere else.
    ''' </summary>
    Private mSensor(SENSOR_COUNT - 1) As Sensor

    ''' <summary>
    ''' Canvas size; IMG_W is also the number of samples in view, one per pixel column, and it
    ''' bounds the track bar range.
    ''' </summary>
    Private IMG_W As Integer = 1280
    Private IMG_H As Integer = 720
    ''' <summary>
    ''' Shared canvas: every Draw method clears and repaints it, and the image export saves whatever
    ''' was drawn last.
    ''' </summary>
    Private bmp As New Bitmap(IMG_W, IMG_H)
    ''' <summary>
    ''' Set only after a file has been parsed; Draw and the stops export do nothing until then,
    ''' which also keeps them away from the still-unassigned sum arrays.
    ''' </summary>
    Private isLoaded As Boolean = False
    Private mFilename As String = ""
    Private mPath As String = ""

    ''' <summary>
    ''' Per-sample combined magnitude and its Devfilter output, each as long as the sensors' data;
    ''' CalcStops and the renderers index both with the same sample index.
    ''' </summary>
    Private mAllSensorsSum() As Double
    Private mAllSensorsSumFiltered() As Double
    ''' <summary>
    ''' Stops found by CalcStops as ranges of sample indices; replaced on every load.
    ''' </summary>
    Private mEsList As New List(Of ExplorativeStop)

    ''' <summary>
    ''' Thresholds for CalcStops: a sample counts only if the magnitude exceeds mean + 20*sd (about
    ''' 0.1085) and the absolute filtered slope stays below meanF + 10*sdF (about 0.0433).
    ''' </summary>
    Private Const mean As Double = 0.0222073243268535
    Private Const meanF As Double = 0.000160791469333274
    Private Const sd As Double = 0.00431537688389411
    Private Const sdF As Double = 0.00431338581822306

    ''' <summary>
    ''' Alpha 51 of 255 keeps the stop boxes translucent, so the traces under them stay visible.
    ''' </summary>
    Private boxBrush As New SolidBrush(Color.FromArgb(51, 241, 145, 109))

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The sensors must exist before the first load, which only assigns into them.
        For i = 0 To SENSOR_COUNT - 1
            mSensor(i) = New Sensor()
        Next
        Me.Text = mFilename & "    -    Data index = " & TrackBar1.Value.ToString()
    End Sub

    ''' <summary>
    ''' Loads a recording: a fixed-size ASCII header with per-sensor offsets, then binary frames. It
    ''' rebuilds every sensor, the combined magnitude and its filtered form, then recomputes the
    ''' stops and redraws.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Using dlg As New OpenFileDialog()
            dlg.Filter = "Explorative Stops Data (*.esd)|*.esd"
            If dlg.ShowDialog() = DialogResult.OK Then
                Using reader As New BinaryReader(File.OpenRead(dlg.FileName))
                    ' The header is a fixed 251 bytes. Its CR-separated lines after the first hold
                    ' one sensor each as ';'-separated fields, and fields 1 to 3 are the X, Y and
                    ' Z offsets. A header with fewer than six lines, or fewer than four fields on
                    ' a line, throws here.
                    Dim data() As Byte = reader.ReadBytes(251)
                    Dim message As String = System.Text.Encoding.ASCII.GetString(data)
                    Dim metaArray() As String = message.Split(Chr(13))

                    For i = 0 To SENSOR_COUNT - 1
                        Dim tmp() As String = metaArray(i + 1).Split(";")
                        mSensor(i).Xoff = Double.Parse(tmp(1))
                        mSensor(i).Yoff = Double.Parse(tmp(2))
                        mSensor(i).Zoff = Double.Parse(tmp(3))
                    Next

                    ' Frames are scanned one byte at a time from the end of the header, so stray
                    ' bytes before or between frames are skipped.
                    Dim fileSize As Long = reader.BaseStream.Length
                    Dim pos As Long = reader.BaseStream.Position

                    Dim TP(SENSOR_COUNT - 1) As Tupel

                    Dim Sensor_X(SENSOR_COUNT - 1) As List(Of Double)
                    Dim Sensor_Y(SENSOR_COUNT - 1) As List(Of Double)
                    Dim Sensor_Z(SENSOR_COUNT - 1) As List(Of Double)
                    For j = 0 To SENSOR_COUNT - 1
                        Sensor_X(j) = New List(Of Double)
                        Sensor_Y(j) = New List(Of Double)
                        Sensor_Z(j) = New List(Of Double)
                    Next

                    ' A complete frame is 34 bytes: a 0x3C marker, 30 data bytes and the 0x3E, CR,
                    ' LF terminator. A partial frame at the end gives short reads and is dropped
                    ' by the length checks.
                    While pos < fileSize - 11
                        Dim byte1 As Byte = reader.ReadByte()

                        If byte1 = &H3C Then
                            data = reader.ReadBytes(30)
                            If data.Length = 30 Then
                                ' Each value is a big-endian signed 16-bit integer because the
                                ' Short shift wraps: bytes 0xFF 0xFE give 0xFF00 Or 0xFE = -2,
                                ' then -2 / 6842 ≈ -0.00029. Bytes 0-5 belong to sensor 0, 6-11 to
                                ' sensor 1, and so on.
                                TP(0).X = ((CShort(data(0)) << 8) Or data(1)) / 6842
                                TP(0).Y = ((CShort(data(2)) << 8) Or data(3)) / 6842
                                TP(0).Z = ((CShort(data(4)) << 8) Or data(5)) / 6842
                                TP(1).X = ((CShort(data(6)) << 8) Or data(7)) / 6842
                                TP(1).Y = ((CShort(data(8)) << 8) Or data(9)) / 6842
                                TP(1).Z = ((CShort(data(10)) << 8) Or data(11)) / 6842
                                TP(2).X = ((CShort(data(12)) << 8) Or data(13)) / 6842
                                TP(2).Y = ((CShort(data(14)) << 8) Or data(15)) / 6842
                                TP(2).Z = ((CShort(data(16)) << 8) Or data(17)) / 6842
                                TP(3).X = ((CShort(data(18)) << 8) Or data(19)) / 6842
                                TP(3).Y = ((CShort(data(20)) << 8) Or data(21)) / 6842
                                TP(3).Z = ((CShort(data(22)) << 8) Or data(23)) / 6842
                                TP(4).X = ((CShort(data(24)) << 8) Or data(25)) / 6842
                                TP(4).Y = ((CShort(data(26)) << 8) Or data(27)) / 6842
                                TP(4).Z = ((CShort(data(28)) << 8) Or data(29)) / 6842

                                data = reader.ReadBytes(3)

                                If data.Length = 3 Then
                                    Dim b1, b2, b3 As Byte
                                    b1 = data(0)
                                    b2 = data(1)
                                    b3 = data(2)

                                    ' Only a frame with the exact terminator is kept, so all five
                                    ' sensors gain a sample together and their lists stay the same
                                    ' length.
                                    If b1 = &H3E AndAlso b2 = 13 AndAlso b3 = 10 Then
                                        For j = 0 To SENSOR_COUNT - 1
                                            Sensor_X(j).Add(TP(j).X)
                                            Sensor_Y(j).Add(TP(j).Y)
                                            Sensor_Z(j).Add(TP(j).Z)
                                        Next

                                    Else
                                        ' Resync by restarting one byte after the marker just
                                        ' consumed, so a 0x3C inside the rejected bytes can still
                                        ' begin the next frame.
                                        reader.BaseStream.Seek(pos + 1, SeekOrigin.Begin)
                                    End If
                                End If

                            End If
                        End If

                        pos = reader.BaseStream.Position

                    End While

                    For i = 0 To SENSOR_COUNT - 1
                        mSensor(i).SetX = Sensor_X(i).ToArray()
                        mSensor(i).SetY = Sensor_Y(i).ToArray()
                        mSensor(i).SetZ = Sensor_Z(i).ToArray()
                        ' DoFilter is called only after all three axis arrays of this sensor have
                        ' been set.
                        mSensor(i).DoFilter()
                    Next

                    ' The track bar value is the first sample drawn. With 5000 samples the maximum
                    ' is 3720 and the last window covers 3720..4999. With 800 samples the maximum
                    ' stays 800, and values near it leave fewer than two samples in view, which
                    ' Draw skips.
                    Dim sampleCount As Integer = mSensor(0).GetLength
                    If sampleCount < IMG_W Then
                        TrackBar1.Maximum = sampleCount
                    Else
                        TrackBar1.Maximum = sampleCount - IMG_W
                    End If

                    ReDim mAllSensorsSum(mSensor(0).GetLength - 1)
                    ReDim mAllSensorsSumFiltered(mSensor(0).GetLength - 1)

                    ' Combined magnitude: the root of the summed squares of each sensor's GetValue
                    ' at t, so values 3, 4, 0, 0, 0 give 5.
                    For t As Integer = 0 To mSensor(0).GetLength - 1
                        Dim tmpDev As Double = 0.0
                        For q As Integer = 0 To SENSOR_COUNT - 1
                            tmpDev += mSensor(q).GetValue(t) * mSensor(q).GetValue(t)
                        Next
                        mAllSensorsSum(t) = Math.Sqrt(tmpDev)
                    Next
                    mAllSensorsSumFiltered = Devfilter(mAllSensorsSum)

                    ' isLoaded has to be set before Draw, which returns early otherwise.
                    isLoaded = True
                    ' CalcStops runs before Draw, so the boxes drawn now are this recording's stops.
                    CalcStops()
                    Draw()
                    ' The name is stored only after drawing; from here on the title and the stops
                    ' export refer to the new file.
                    mFilename = dlg.SafeFileName
                    mPath = Path.GetDirectoryName(dlg.FileName)
                    Me.Text = mFilename & "    -    Data index = " & TrackBar1.Value.ToString()
                End Using
            End If
        End Using
    End Sub

    ''' <summary>
    ''' RadioButton1 to 5 select sensor 0 to 4, and RadioButton7 or 8 then choose its filtered value
    ''' or its three filtered axes. RadioButton6 shows the combined magnitude, and RadioButton9
    ''' shows the magnitude with its filtered slope and the stops. If no matching option is checked,
    ''' the bitmap stays as it was.
    ''' </summary>
    Private Sub Draw()
        ' DrawLines needs two points, so a view with fewer samples than that stays as it was.
        If isLoaded AndAlso ViewLength() > 1 Then
            If RadioButton1.Checked Then
                If RadioButton7.Checked Then
                    DrawSingleSensors(0)
                ElseIf RadioButton8.Checked Then
                    DrawSingleSensorsSingleAxis(0)
                End If

            ElseIf RadioButton2.Checked Then
                If RadioButton7.Checked Then
                    DrawSingleSensors(1)
                ElseIf RadioButton8.Checked Then
                    DrawSingleSensorsSingleAxis(1)
                End If

            ElseIf RadioButton3.Checked Then
                If RadioButton7.Checked Then
                    DrawSingleSensors(2)
                ElseIf RadioButton8.Checked Then
                    DrawSingleSensorsSingleAxis(2)
                End If

            ElseIf RadioButton4.Checked Then
                If RadioButton7.Checked Then
                    DrawSingleSensors(3)
                ElseIf RadioButton8.Checked Then
                    DrawSingleSensorsSingleAxis(3)
                End If

            ElseIf RadioButton5.Checked Then
                If RadioButton7.Checked Then
                    DrawSingleSensors(4)
                ElseIf RadioButton8.Checked Then
                    DrawSingleSensorsSingleAxis(4)
                End If

            ElseIf RadioButton6.Checked Then
                DrawAllSensors()
            ElseIf RadioButton9.Checked Then
                DrawAllSensorsFiltered()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The samples in view: IMG_W, or fewer where the recording ends inside the plot window.
    ''' </summary>
    Private Function ViewLength() As Integer
        ' Example: 800 samples with the track bar at 300 give Math.Min(1280, 500) = 500.
        Return Math.Min(IMG_W, mAllSensorsSum.Length - TrackBar1.Value)
    End Function

    ''' <summary>
    ''' Plots one sensor's GetFilteredValue over the window at 70 px per unit, rising from a
    ''' baseline 20 px above the bottom, so 2.0 lands at y = 720 - 20 - 140 = 560. The nine ticks
    ''' mark whole units 1 to 9.
    ''' </summary>
    Private Sub DrawSingleSensors(ByVal sensorIndex As Integer)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.Transparent)

            Dim pen1 As New Pen(Color.FromArgb(244, 182, 232), 3)
            Dim pen2 As New Pen(Color.FromArgb(207, 215, 218), 5)

            ' One point per visible sample: x is the column, and the sample index is the column
            ' plus the track bar value.
            Dim po(ViewLength() - 1) As Point

            For i = 0 To po.Length - 1
                po(i).X = i
                po(i).Y = IMG_H - 20 - mSensor(sensorIndex).GetFilteredValue(i + TrackBar1.Value) * 70
            Next

            g.DrawLine(pen2, 0, IMG_H - 20, IMG_W, IMG_H - 20)
            g.DrawLine(pen2, 3, 0, 3, IMG_H)
            For i = 1 To 9
                g.DrawLine(pen2, 0, IMG_H - 20 - i * 70, 10, IMG_H - 20 - i * 70)
            Next

            g.DrawLines(pen1, po)

        End Using

        PictureBox1.BackgroundImage = bmp
        PictureBox1.BackgroundImageLayout = ImageLayout.Zoom
        PictureBox1.Invalidate()

    End Sub

    ''' <summary>
    ''' Plots one sensor's three filtered axes around the vertical centre at 40 px per unit, so 1.5
    ''' lands at y = 360 - 60 = 300, then adds a legend in the top right corner.
    ''' </summary>
    Private Sub DrawSingleSensorsSingleAxis(ByVal sensorIndex As Integer)

        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.Transparent)

            Dim pen0 As New Pen(Color.FromArgb(207, 215, 218), 5)

            Dim pen1 As New Pen(Color.FromArgb(175, 36, 153), 3)
            Dim pen2 As New Pen(Color.FromArgb(244, 182, 232), 3)
            Dim pen3 As New Pen(Color.FromArgb(148, 10, 177), 3)

            Dim px(ViewLength() - 1), py(ViewLength() - 1), pz(ViewLength() - 1) As Point

            For i = 0 To px.Length - 1
                px(i).X = i
                px(i).Y = IMG_H / 2 - mSensor(sensorIndex).Xfiltered(i + TrackBar1.Value) * 40
                py(i).X = i
                py(i).Y = IMG_H / 2 - mSensor(sensorIndex).Yfiltered(i + TrackBar1.Value) * 40
                pz(i).X = i
                pz(i).Y = IMG_H / 2 - mSensor(sensorIndex).Zfiltered(i + TrackBar1.Value) * 40
            Next

            g.DrawLine(pen0, 0, IMG_H \ 2, IMG_W, IMG_H \ 2)
            g.DrawLine(pen0, 3, 0, 3, IMG_H)
            ' Ticks every 70 px on both sides of the centre line, independent of the 40
            ' px-per-unit trace scale.
            For i = -4 To 4
                g.DrawLine(pen0, 0, IMG_H \ 2 - i * 70, 10, IMG_H \ 2 - i * 70)
            Next

            g.DrawLines(pen1, px)
            g.DrawLines(pen2, py)
            g.DrawLines(pen3, pz)


            ' Moves the origin to (1060, 20), so the legend coordinates below are relative to its
            ' 200 by 115 box.
            g.TranslateTransform(IMG_W - 220, 20)

            g.FillRectangle(New SolidBrush(Color.FromArgb(37, 36, 36)), 0, 0, 200, 115)
            g.DrawRectangle(pen0, 0, 0, 200, 115)
            g.FillRectangle(New SolidBrush(Color.FromArgb(175, 36, 153)), 20, 10, 25, 25)
            g.FillRectangle(New SolidBrush(Color.FromArgb(244, 182, 232)), 20, 45, 25, 25)
            g.FillRectangle(New SolidBrush(Color.FromArgb(148, 10, 177)), 20, 80, 25, 25)

            ' With vertical centring, the label y values 22, 57 and 92 match the swatch centres
            ' 10+12.5, 45+12.5 and 80+12.5, and x = 65 places each label beside its swatch.
            Dim sf As New StringFormat(StringFormatFlags.DirectionRightToLeft)
            sf.Alignment = StringAlignment.Far
            sf.LineAlignment = StringAlignment.Center
            Dim fnt As New Font("Microsoft Sans Serif", 20, FontStyle.Bold)
            g.DrawString("x - axis", fnt, New SolidBrush(Color.FromArgb(207, 215, 218)), 65, 22, sf)
            g.DrawString("y - axis", fnt, New SolidBrush(Color.FromArgb(207, 215, 218)), 65, 57, sf)
            g.DrawString("z - axis", fnt, New SolidBrush(Color.FromArgb(207, 215, 218)), 65, 92, sf)


        End Using


        PictureBox1.BackgroundImage = bmp
        PictureBox1.BackgroundImageLayout = ImageLayout.Zoom
        PictureBox1.Invalidate()
    End Sub


    ''' <summary>
    ''' Plots mAllSensorsSum with the same axes and the same 70 px-per-unit scale as
    ''' DrawSingleSensors.
    ''' </summary>
    Private Sub DrawAllSensors()

        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.Transparent)

            Dim pen1 As New Pen(Color.FromArgb(244, 182, 232), 3)
            Dim pen2 As New Pen(Color.FromArgb(207, 215, 218), 5)

            Dim po(ViewLength() - 1) As Point

            For i = 0 To po.Length - 1
                po(i).X = i
                po(i).Y = IMG_H - 20 - mAllSensorsSum(i + TrackBar1.Value) * 70
            Next

            g.DrawLine(pen2, 0, IMG_H - 20, IMG_W, IMG_H - 20)
            g.DrawLine(pen2, 3, 0, 3, IMG_H)
            For i = 1 To 9
                g.DrawLine(pen2, 0, IMG_H - 20 - i * 70, 10, IMG_H - 20 - i * 70)
            Next

            g.DrawLines(pen1, po)

        End Using

        PictureBox1.BackgroundImage = bmp
        PictureBox1.BackgroundImageLayout = ImageLayout.Zoom
        PictureBox1.Invalidate()
    End Sub


    ''' <summary>
    ''' Shows two traces in one image: the raw magnitude on a baseline at y = 340, and the absolute
    ''' Devfilter output at 140 px per unit on a baseline at y = 700. The stops that overlap the
    ''' window are then shaded on top.
    ''' </summary>
    Private Sub DrawAllSensorsFiltered()

        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.Transparent)

            Dim pen1 As New Pen(Color.FromArgb(244, 182, 232), 3)
            Dim pen2 As New Pen(Color.FromArgb(207, 215, 218), 3)
            Dim pen3 As New Pen(Color.FromArgb(175, 36, 153), 3)

            ' Both arrays take the view length, so the two traces cover the same samples.
            Dim po(ViewLength() - 1) As Point
            Dim poF(ViewLength() - 1) As Point

            For i = 0 To po.Length - 1
                po(i).X = i
                po(i).Y = IMG_H / 2 - 20 - mAllSensorsSum(i + TrackBar1.Value) * 70
                poF(i).X = i
                poF(i).Y = IMG_H - 20 - Math.Abs(mAllSensorsSumFiltered(i + TrackBar1.Value)) * 140
            Next

            ' normale Graphen
            g.DrawLine(pen2, 0, IMG_H \ 2 - 20, IMG_W, IMG_H \ 2 - 20)
            g.DrawLine(pen2, 0, IMG_H - 20, IMG_W, IMG_H - 20)
            g.DrawLine(pen2, 3, 0, 3, IMG_H)
            For i = 1 To 4
                g.DrawLine(pen2, 0, IMG_H \ 2 - 20 - i * 70, 10, IMG_H \ 2 - 20 - i * 70)
            Next

            ' filtered graphen
            For i = 1 To 2
                g.DrawLine(pen2, 0, IMG_H - 20 - i * 70 * 2, 10, IMG_H - 20 - i * 70 * 2)
                g.DrawLine(pen2, 0, IMG_H - 20 + i * 70 * 2, 10, IMG_H - 20 + i * 70 * 2)
            Next

            g.DrawLines(pen1, po)
            g.DrawLines(pen3, poF)

            ' A stop is shaded when it overlaps the window from value to value + IMG_W: it starts
            ' before the window ends and ends at or after the window's start.
            For i = 0 To mEsList.Count - 1
                If mEsList(i).StartIndex < TrackBar1.Value + IMG_W Then
                    If mEsList(i).StopIndex >= TrackBar1.Value Then

                        Dim x, y, w, h As Integer
                        Dim sta, sto As Integer
                        sta = 0
                        sto = IMG_W
                        ' These branches give the box's window columns. With the track bar at
                        ' 1000, a stop 900..1100 gives columns 0..100 and a stop 1200..2500 gives
                        ' 200..1280. A stop that starts before the window and ends after it
                        ' matches no branch and keeps the defaults 0 and IMG_W.
                        If mEsList(i).StartIndex - TrackBar1.Value < 0 And mEsList(i).StopIndex - TrackBar1.Value < IMG_W Then
                            sta = 0
                            sto = mEsList(i).StopIndex - TrackBar1.Value
                        ElseIf mEsList(i).StartIndex - TrackBar1.Value >= 0 And mEsList(i).StopIndex - TrackBar1.Value < IMG_W Then
                            sta = mEsList(i).StartIndex - TrackBar1.Value
                            sto = mEsList(i).StopIndex - TrackBar1.Value
                        ElseIf mEsList(i).StartIndex - TrackBar1.Value >= 0 And mEsList(i).StopIndex - TrackBar1.Value >= IMG_W Then
                            sta = mEsList(i).StartIndex - TrackBar1.Value
                            sto = IMG_W
                        End If

                        x = sta
                        y = 0
                        w = sto - sta
                        h = IMG_H - y

                        g.FillRectangle(boxBrush, x, y, w, h)
                    End If
                End If
            Next

            ' Sits 6 px above the lower baseline, which is |slope| = 6/140 ≈ 0.043, close to the
            ' CalcStops slope threshold of about 0.0433.
            g.DrawLine(Pens.LightGreen, 0, IMG_H - 20 - 6, IMG_W, IMG_H - 20 - 6)

        End Using

        PictureBox1.BackgroundImage = bmp
        PictureBox1.BackgroundImageLayout = ImageLayout.Zoom
        PictureBox1.Invalidate()

    End Sub


    Private Sub TrackBar1_Scroll(sender As Object, e As EventArgs) Handles TrackBar1.Scroll
        ' Exceptions from Draw are discarded here, so the title still shows the new index.
        Try
            Draw()
        Catch

        End Try
        Me.Text = mFilename & "    -    Data index = " & TrackBar1.Value.ToString()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the button that loses the check as well as the one that gains it,
    ''' so Draw can run twice per switch. Because Draw reads the current checks, both calls draw the
    ''' same view.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        Try
            Draw()
        Catch

        End Try
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        Try
            Draw()
        Catch

        End Try
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        Try
            Draw()
        Catch

        End Try
    End Sub

    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged
        Try
            Draw()
        Catch

        End Try
    End Sub

    Private Sub RadioButton5_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton5.CheckedChanged
        Try
            Draw()
        Catch

        End Try
    End Sub

    Private Sub RadioButton6_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton6.CheckedChanged
        Try
            Draw()
        Catch

        End Try
    End Sub

    Private Sub RadioButton7_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton7.CheckedChanged
        Draw()
    End Sub

    Private Sub RadioButton8_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton8.CheckedChanged
        Draw()
    End Sub

    Private Sub ExportImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportImageToolStripMenuItem.Click
        Using dlg As New SaveFileDialog()
            dlg.Filter = "Portable Network Graphics (*.png)|*.png"
            If dlg.ShowDialog() = DialogResult.OK Then
                ' Saves the canvas exactly as last drawn: only the visible window, on the
                ' transparent background left by Clear.
                bmp.Save(dlg.FileName)
            End If
        End Using
    End Sub

    Private Sub ExportDataToCSVToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportDataToCSVToolStripMenuItem.Click
        Using dlg As New SaveFileDialog()
            dlg.Filter = "comma separated values (*.csv)|*.csv"
            If dlg.ShowDialog() = DialogResult.OK Then
                Using sr As New StreamWriter(dlg.FileName)
                    ' One ';'-separated row per sample. For each sensor it holds the three axes
                    ' minus the header offsets, then GetValue. The row ends with the combined
                    ' magnitude, computed the same way as mAllSensorsSum at load.
                    sr.WriteLine("Sensor 1- X;Sensor 1- Y;Sensor 1- Z;Sensor 1- Sum;" &
                                 "Sensor 2- X;Sensor 2- Y;Sensor 2- Z;Sensor 2- Sum;" &
                                 "Sensor 3- X;Sensor 3- Y;Sensor 3- Z;Sensor 3- Sum;" &
                                 "Sensor 4- X;Sensor 4- Y;Sensor 4- Z;Sensor 4- Sum;" &
                                 "Sensor 5- X;Sensor 5- Y;Sensor 5- Z;Sensor 5- Sum;" &
                                 "All Sensor Sum")

                    Dim l As Long = mSensor(0).GetLength
                    For i = 0 To l - 1
                        Dim tmpDev As Double = 0.0
                        For q = 0 To SENSOR_COUNT - 1
                            ' The X column reads Sensor's default member by sample index, while Y
                            ' and Z use the named members; all numbers are formatted by ToString
                            ' in the current culture.
                            sr.Write((mSensor(q)(i) - mSensor(q).Xoff).ToString() & ";")
                            sr.Write((mSensor(q).Y(i) - mSensor(q).Yoff).ToString() & ";")
                            sr.Write((mSensor(q).Z(i) - mSensor(q).Zoff).ToString() & ";")
                            sr.Write(mSensor(q).GetValue(i).ToString() & ";")
                            tmpDev += mSensor(q).GetValue(i) * mSensor(q).GetValue(i)
                        Next
                        tmpDev = Math.Sqrt(tmpDev)
                        sr.WriteLine(tmpDev.ToString())
                    Next
                End Using
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Rebuilds mEsList from the two sum arrays, which must already hold the current recording. A
    ''' first pass flags qualifying samples, and a second groups the flags into stops with a state
    ''' machine over CheckState.
    ''' </summary>
    Private Sub CalcStops()
        Dim vLength As Integer = mAllSensorsSum.Length

        mEsList = New List(Of ExplorativeStop)

        Dim tmpBool(vLength - 1) As Boolean

        For i = 0 To vLength - 1
            ' A sample qualifies only when the slope is near zero and the magnitude is high at the
            ' same time; unflagged entries keep the Boolean default False.
            If Math.Abs(mAllSensorsSumFiltered(i)) < meanF + 10 * sdF AndAlso mAllSensorsSum(i) > mean + 20 * sd Then
                tmpBool(i) = True
            End If
        Next

        Dim currentStartCndt As Integer = -1
        Dim currentStopCndt As Integer = -1
        Dim state As CheckState = CheckState.NOT_DETACTED
        Dim confStop As Boolean = False

        Dim consecutiveCounterForStopCnd As Integer = 0
        Dim consFlatCnt As Integer = 0

        ' maxSkipped: a candidate is confirmed once more than 2 flagged samples follow its start.
        ' timeToCheck: how many further unflagged samples the release check waits for before
        ' ending the stop.
        Dim maxSkipped As Integer = 2
        Dim timeToCheck As Integer = 3


        ' Trace with flags F T T T T T F F F F F F: the start is 1, the counter reaches 3 at i=4,
        ' so confStop is true from i=5. At i=6 it enters RELEASE_CHECK, consFlatCnt reaches 3 at
        ' i=9, DETACTED follows at i=10, and i=11 adds the stop 1..5. A stop needs at least four
        ' consecutive flags, and gaps of up to four unflagged samples are bridged.
        For i = 0 To vLength - 1
            Select Case state
                Case CheckState.NOT_DETACTED
                    If tmpBool(i) = True Then
                        state = CheckState.CANDIDATE_FOUND
                        currentStartCndt = i
                        consecutiveCounterForStopCnd = 0
                        consFlatCnt = 0
                        confStop = False
                    End If

                Case CheckState.CANDIDATE_FOUND
                    ' confStop is taken from the counter before this sample, so it lags by one
                    ' sample.
                    If consecutiveCounterForStopCnd > maxSkipped Then
                        confStop = True
                    Else
                        confStop = False
                    End If

                    If tmpBool(i) = True Then
                        currentStopCndt = i
                        consecutiveCounterForStopCnd += 1
                    Else
                        state = CheckState.RELEASE_CHECK
                        consFlatCnt = 0
                    End If

                Case CheckState.RELEASE_CHECK
                    ' Returning to CANDIDATE_FOUND keeps the start but resets the counter, so
                    ' confirmation must be earned again: one stray flag after a gap, then an
                    ' unflagged sample, clears confStop.
                    If tmpBool(i) = True Then
                        state = CheckState.CANDIDATE_FOUND
                        consecutiveCounterForStopCnd = 0
                    Else
                        If consFlatCnt >= timeToCheck Then
                            state = CheckState.DETACTED
                        End If
                    End If

                    consFlatCnt += 1

                ' Runs on the sample after detection; that sample is not tested for a new start,
                ' and a candidate still open when the data ends is never added.
                Case CheckState.DETACTED
                    If confStop = True Then
                        mEsList.Add(New ExplorativeStop(currentStartCndt, currentStopCndt))
                    End If
                    state = CheckState.NOT_DETACTED

            End Select
        Next

    End Sub


    ''' <summary>
    ''' Builds a smoothed slope: a centred 31-sample moving average, then a central difference, then
    ''' a second 31-sample average, then times 100. A ramp input(i) = 0.01*i, away from the ends,
    ''' gives average 0.01*i, difference 0.01, average 0.01 and result 1. Empty input returns an
    ''' empty array.
    ''' </summary>
    Public Function Devfilter(input() As Double) As Double()
        Dim filteredX1(input.Length - 1) As Double
        Dim filteredX2(input.Length - 1) As Double
        Dim filteredX() As Double

        Dim _alpha As Integer = 31
        Dim len As Integer = input.Length
        Dim WinStop As Integer = (_alpha - 1) \ 2

        For ii As Integer = 0 To input.Length - 1
            For j As Integer = -WinStop To WinStop
                Dim idx As Integer = ii + j

                ' Near the ends fewer than 31 samples exist, yet the sum is still divided by 31;
                ' at index 0 only 16 samples contribute, so the average is scaled down.
                If Not (idx < 0) AndAlso Not (idx >= len) Then
                    filteredX1(ii) += input(idx)
                End If
            Next

            filteredX1(ii) = filteredX1(ii) / _alpha

        Next

        ' The first and last differences stay 0, since each lacks a neighbour on one side.
        For i = 1 To filteredX1.Length - 2
            filteredX2(i) = (filteredX1(i + 1) - filteredX1(i - 1)) / 2
        Next

        ReDim filteredX(filteredX2.Length - 1)

        For ii As Integer = 0 To input.Length - 1
            For j As Integer = -WinStop To WinStop
                Dim idx As Integer = ii + j

                If Not (idx < 0) AndAlso Not (idx >= len) Then
                    filteredX(ii) += filteredX2(idx)
                End If
            Next

            filteredX(ii) = filteredX(ii) / _alpha

        Next

        For i = 0 To input.Length - 1
            filteredX(i) *= 100
        Next

        Return filteredX

    End Function


    ''' <summary>
    ''' Members take the values 0 to 3 in declared order, so a new CheckState variable starts as
    ''' NOT_DETACTED.
    ''' </summary>
    Private Enum CheckState As Integer
        NOT_DETACTED
        DETACTED
        CANDIDATE_FOUND
        RELEASE_CHECK
    End Enum

    Private Sub ExportExplorativeStopsToCSVToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportExplorativeStopsToCSVToolStripMenuItem.Click
        If isLoaded Then
            ' Metadaten receives the file name, and the subject, pad, trial, date and time fields
            ' below come from its Get members.
            Using dlg As New Metadaten(mFilename)
                If dlg.ShowDialog() = DialogResult.OK Then
                    ' The CSV goes next to the loaded file and is named from the part before the
                    ' first '.', so trial.01.esd gives trial_stops.csv.
                    Dim fname As String = mPath & "\" & mFilename.Split(".")(0) & "_stops.csv"
                    Using sr As New StreamWriter(fname)
                        sr.WriteLine("SubjNum;ExpDate;ExpTime;PadNum;TrialNum;TrailDur[ms];" &
                                     "EsID;EsSrtTime[ms];EsStpTime[ms];EsTimeDiff[ms]")

                        Dim subjNum As Integer = dlg.GetSubjectNumber
                        Dim padNum As Integer = dlg.GetPadNumber
                        Dim trialNum As Integer = dlg.GetTrialNumber
                        ' The duration is the sample count, and the stop times below are sample
                        ' indices, all written as stored without conversion.
                        Dim trialDur As Integer = mAllSensorsSum.Length
                        Dim expDate As String = dlg.GetDateOfExperiment
                        Dim expTime As String = dlg.GetTimeOfExperiment
                        For i = 0 To mEsList.Count - 1
                            Dim esSrtTime As Integer = mEsList(i).StartIndex
                            Dim esStpTime As Integer = mEsList(i).StopIndex
                            Dim esTimeDiff As Integer = esStpTime - esSrtTime
                            ' EsID is 1-based and follows mEsList order, which is the order in
                            ' which CalcStops found the stops.
                            sr.WriteLine(subjNum.ToString & ";" & expDate & ";" & expTime & ";" & padNum.ToString & ";" & trialNum.ToString &
                                         ";" & trialDur.ToString & ";" & (i + 1).ToString & ";" & esSrtTime.ToString & ";" &
                                         esStpTime.ToString & ";" & esTimeDiff.ToString)
                        Next
                    End Using
                    MessageBox.Show("Done!")
                End If
            End Using
        End If

    End Sub
End Class
