Imports Viewer = StopViewer_V2.Form1

''' <summary>
''' The Viewer's jobs, each through its own Form1 on recordings written in the Recorder's format.
''' </summary>
Public Class ViewerTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own instance and so its own temporary folder, which Dispose deletes along
    ''' with every recording and export written into it.
    ''' </summary>
    Private ReadOnly mDir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
    Private ReadOnly mForm As New Viewer()

    Public Sub New()
        Directory.CreateDirectory(mDir)
        ' Dialogs.Run counts forms that are already open as seen, so the shown Viewer itself is
        ' never answered as a dialog.
        mForm.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mForm.Dispose()
        Directory.Delete(mDir, True)
    End Sub

    ''' <summary>Frames whose sensors all swing, each at its own size, so that every view differs.</summary>
    Private Shared Function Waves(count As Integer) As IEnumerable(Of Double())
        ' Axis a swings with amplitude (1 + a) * 0.1 over a period of 2π(10 + a) frames, for
        ' example 0.1 on sensor 1 x and 1.5 on sensor 5 z.
        Return Enumerable.Range(0, count).Select(Function(t) Enumerable.Range(0, 15).Select(Function(a) (1 + a) * 0.1 * Math.Sin(t / (10.0 + a))).ToArray())
    End Function

    Private Sub Load(name As String, frames As IEnumerable(Of Double()), Optional offsets() As Double = Nothing, Optional strayAt As Integer = -1)
        Dim file = Path.Combine(mDir, name)
        ' Offsets default to 15 zeros, so nothing is taken off the frame values.
        Recording.Write(file, If(offsets, New Double(14) {}), frames, strayAt)
        Dim button = Dialogs.Named(Of Button)(mForm, "Button1")
        ' Exactly one dialog, the file dialog, must open, because an error box after it would
        ' raise Opened to 2.
        Assert.Equal(1, Dialogs.Run(AddressOf button.PerformClick, Dialogs.File(file)).Opened)
    End Sub

    Private Function Menu(name As String, ParamArray answers() As Action(Of Form)) As Dialogs
        ' The export items hang off the plot's context menu and are found by their designer names.
        Dim item = Dialogs.Named(Of PictureBox)(mForm, "PictureBox1").ContextMenuStrip.Items(name)
        Return Dialogs.Run(AddressOf item.PerformClick, answers)
    End Function

    Private ReadOnly Property Image As Bitmap
        Get
            ' The plot is the picture box's background image, which stays Nothing until a
            ' recording is loaded.
            Return CType(Dialogs.Named(Of PictureBox)(mForm, "PictureBox1").BackgroundImage, Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Encoding the PNG bytes as text lets the drawings be compared and gathered in a HashSet.
    ''' </summary>
    Private Function Snapshot() As String
        Using ms As New MemoryStream()
            Image.Save(ms, Imaging.ImageFormat.Png)
            Return Convert.ToBase64String(ms.ToArray())
        End Using
    End Function

    <Fact>
    Public Sub LoadSetsTheTitleAndTheTrackBarAndCancelLeavesTheFormAsItWas()
        Dim button = Dialogs.Named(Of Button)(mForm, "Button1")
        Dim title = mForm.Text
        ' Cancelling the file dialog opens nothing more and leaves the title and the plot as they
        ' were.
        Assert.Equal(1, Dialogs.Run(AddressOf button.PerformClick, Dialogs.Press("Cancel")).Opened)
        Assert.Equal(title, mForm.Text)
        Assert.Null(Image)

        Load("walk.esd", Waves(1500))
        Assert.Equal("walk.esd    -    Data index = 0", mForm.Text)
        ' The slider's maximum is the frame count less 1280, the plot's width in pixels, so here
        ' it is 220.
        Assert.Equal(1500 - 1280, Dialogs.Named(Of TrackBar)(mForm, "TrackBar1").Maximum)

        ' A recording shorter than the plot is drawn up to its end.
        Load("short.esd", Waves(1000))
        ' A second load replaces the title with the new name at index 0.
        Assert.Equal("short.esd    -    Data index = 0", mForm.Text)
    End Sub

    <Fact>
    Public Sub AStrayStartMarkerDoesNotSwallowTheFrameAfterIt()
        ' A lone 60 byte before frame 700 must be skipped without losing a frame, so the maximum
        ' stays 1500 - 1280.
        Load("stray.esd", Waves(1500), strayAt:=700)
        Assert.Equal(1500 - 1280, Dialogs.Named(Of TrackBar)(mForm, "TrackBar1").Maximum)
    End Sub

    ''' <summary>
    ''' Rest, a press at 0.5 over frames 100..299, rest, a press at 0.8 over 500..649, rest, and a
    ''' press of 3 frames at 800.
    ''' </summary>
    Private Shared Function TwoPresses() As IEnumerable(Of Double())
        ' Every press is on sensor 1 x alone, so each frame's combined magnitude is the pressed
        ' value itself.
        Return Enumerable.Range(0, 1400).Select(Function(t) Recording.Press(
            If(t >= 100 AndAlso t < 300, 0.5, If(t >= 500 AndAlso t < 650, 0.8, If(t >= 800 AndAlso t < 803, 0.5, 0.0)))))
    End Function

    <Fact>
    Public Sub ExplorativeStopsAreExportedWithTheMetadata()
        Dim fillIn As Action(Of Form) =
            Sub(f)
                ' Metadaten is titled with the recording's file name, and the values typed here
                ' must come back as the first cells of each row.
                Assert.Equal("presses.esd", f.Text)
                Dialogs.Named(Of NumericUpDown)(f, "NumericUpDown1").Value = 7
                Dialogs.Named(Of TextBox)(f, "TextBox1").Text = "2026-12-16"
                Dialogs.Named(Of TextBox)(f, "TextBox2").Text = "10:30"
                Dialogs.Named(Of NumericUpDown)(f, "NumericUpDown2").Value = 2
                Dialogs.Named(Of NumericUpDown)(f, "NumericUpDown3").Value = 3
                Dialogs.Press("OK")(f)
            End Sub

        ' With nothing loaded the item does nothing.
        Assert.Equal(0, Menu("ExportExplorativeStopsToCSVToolStripMenuItem").Opened)

        Load("presses.esd", TwoPresses())
        ' The answers are used in order: fillIn goes to Metadaten, then OK to the Done! message.
        Dim d = Menu("ExportExplorativeStopsToCSVToolStripMenuItem", fillIn, Dialogs.Press("OK"))
        Assert.Equal({"Done!"}, d.Messages)

        ' The export is written beside the recording and named after it with _stops.csv.
        Dim lines = IO.File.ReadAllLines(Path.Combine(mDir, "presses_stops.csv"))
        Assert.Equal("SubjNum;ExpDate;ExpTime;PadNum;TrialNum;TrailDur[ms];EsID;EsSrtTime[ms];EsStpTime[ms];EsTimeDiff[ms]", lines(0))
        ' The file holds a header and two stops, because the 3-frame press at 800 yields no row.
        Assert.Equal(3, lines.Length)
        For Each stp In {New With {.Id = 1, .From = 100, .To = 299}, New With {.Id = 2, .From = 500, .To = 649}}
            Dim cells = lines(stp.Id).Split(";"c)
            ' TrailDur is 1400 for 1400 frames, so the start and stop times are checked against
            ' frame indices: both must lie inside the press, and the last cell must be their
            ' difference.
            Assert.Equal({"7", "2026-12-16", "10:30", "2", "3", "1400", stp.Id.ToString()}, cells.Take(7))
            Assert.InRange(CInt(cells(7)), stp.From, CInt(cells(8)))
            Assert.InRange(CInt(cells(8)), CInt(cells(7)), stp.To)
            Assert.Equal(CInt(cells(8)) - CInt(cells(7)), CInt(cells(9)))
        Next
    End Sub

    <Fact>
    Public Sub TheFilteredViewShowsTheStopsRightAfterLoading()
        Load("presses.esd", TwoPresses())
        ' The boxes cover the full height; row 50 holds no curve.
        Assert.Equal(0, Image.GetPixel(50, 50).A)
        Assert.NotEqual(0, Image.GetPixel(200, 50).A)
        Assert.NotEqual(0, Image.GetPixel(575, 50).A)
        Assert.Equal(0, Image.GetPixel(800, 50).A)
    End Sub

    <Fact>
    Public Sub DataExportWritesEveryFrameLessTheOffsets()
        ' The offsets run 0, 0.01, ..., 0.14, one per axis, so each column is shifted by a
        ' different amount.
        Dim offsets = Enumerable.Range(0, 15).Select(Function(a) a / 100.0).ToArray()
        Dim frames = Waves(1300).ToList()
        Load("walk.esd", frames, offsets)
        Dim file = Path.Combine(mDir, "walk.csv")
        Menu("ExportDataToCSVToolStripMenuItem", Dialogs.File(file))

        Dim lines = IO.File.ReadAllLines(file)
        ' There is one header line plus one line per frame, so 1300 + 1.
        Assert.Equal(1301, lines.Length)
        Assert.StartsWith("Sensor 1- X;Sensor 1- Y;Sensor 1- Z;Sensor 1- Sum;Sensor 2- X;", lines(0))
        Dim cells = lines(101).Split(";"c).Select(Function(c) Double.Parse(c)).ToArray()
        Assert.Equal(21, cells.Length)
        For a = 0 To 14
            ' The expected value is rounded to the steps of 1/6842 that a frame stores before its
            ' offset comes off, and since each sensor's three axes are followed by its Sum, axis a
            ' lands in column a + a \ 3, for example axis 4 in column 5.
            Dim raw = Math.Round(frames(100)(a) * 6842) / 6842
            Assert.Equal(raw - offsets(a), cells(a + a \ 3), 6)
        Next
    End Sub

    <Fact>
    Public Sub ImageExportWritesThePlotAsPng()
        Load("walk.esd", Waves(1300))
        Dim file = Path.Combine(mDir, "plot.png")
        Menu("ExportImageToolStripMenuItem", Dialogs.File(file))

        Using png = Drawing.Image.FromFile(file)
            ' The PNG keeps the plot's size of 1280 by 720 pixels.
            Assert.Equal(New Size(1280, 720), png.Size)
            Assert.Equal(Imaging.ImageFormat.Png, png.RawFormat)
        End Using
    End Sub

    <Fact>
    Public Sub EveryViewDrawsWithBothAxisSettingsAndTheTrackBarScrolls()
        Load("walk.esd", Waves(1500))
        Dim seen As New HashSet(Of String)
        Dim views = {"RadioButton1", "RadioButton2", "RadioButton3", "RadioButton4", "RadioButton5", "RadioButton6", "RadioButton9"}
        For Each axis In {"RadioButton8", "RadioButton7"}
            Dialogs.Named(Of RadioButton)(mForm, axis).Checked = True
            For Each view In views
                Dialogs.Named(Of RadioButton)(mForm, view).Checked = True
                seen.Add(Snapshot())
            Next
        Next
        ' Five sensors with each axis setting, and the two all-sensor views.
        Assert.Equal(12, seen.Count)

        Dim track = Dialogs.Named(Of TrackBar)(mForm, "TrackBar1")
        track.Value = 50
        ' Setting Value does not raise Scroll, so OnScroll is called to run the form's scroll
        ' handler, after which the title shows index 50 and the plot differs from every earlier
        ' drawing.
        GetType(TrackBar).GetMethod("OnScroll", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(track, {EventArgs.Empty})
        Assert.Equal("walk.esd    -    Data index = 50", mForm.Text)
        Assert.DoesNotContain(Snapshot(), seen)
    End Sub
End Class
