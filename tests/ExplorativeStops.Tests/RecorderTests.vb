Imports Recorder = Explorative_Stops_V3.Form1

''' <summary>
''' The Recorder's jobs that run without a device: Mono's SerialPort reaches none (see README).
''' </summary>
Public Class RecorderTests

    Private Shared Function Shown() As Recorder
        Dim f As New Recorder()
        f.Show()
        Return f
    End Function

    <Fact>
    Public Sub StartShowsTheButtonsWithTheirImages()
        Using f = Shown()
            For Each name In {"Button1", "Button2", "Button3"}
                Assert.NotNull(Dialogs.Named(Of Button)(f, name).Image)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ConnectWithNoDeviceFailsAndResetsTheControls()
        Using f = Shown()
            Dim connect = Dialogs.Named(Of Button)(f, "Button1")
            Dim d = Dialogs.Run(AddressOf connect.PerformClick, Dialogs.Press("OK"))

            Assert.Equal({"Connection failed." & vbCrLf & "No Device found..."}, d.Messages)
            Assert.Equal("Connect", connect.Text)
            Assert.Equal("Port:", Dialogs.Named(Of Label)(f, "Label1").Text)
        End Using
    End Sub

    <Fact>
    Public Sub StartWhileNotConnectedSaysSo()
        Using f = Shown()
            Dim start = Dialogs.Named(Of Button)(f, "Button2")
            Dim d = Dialogs.Run(AddressOf start.PerformClick, Dialogs.Press("OK"))

            Assert.Equal({"No device connected."}, d.Messages)
            Assert.Equal("Start", start.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Bytes go where DataReceivedHandler puts them, and Timer1's tick plots the first good frame.
    ''' </summary>
    <Fact>
    Public Sub TimerTickPlotsTheCombinedMagnitudeOfTheFirstGoodFrame()
        Using f = Shown()
            Dim bytes = CType(GetType(Recorder).GetField("byteList", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), List(Of Byte))
            Dim values = CType(GetType(Recorder).GetField("values", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Double())
            Dim tick = Sub() GetType(Recorder).GetMethod("Timer1_Tick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Nothing, EventArgs.Empty})
            Dim frame(14) As Double
            frame(0) = 3.0
            frame(4) = 4.0

            ' Under 50 bytes nothing is taken: a stray '<' with a wrong trailer waits for the next tick.
            Dim stray = Recording.Frame(New Double(14) {})
            stray(31) = 0
            bytes.AddRange(stray)
            tick()
            Assert.Equal(34, bytes.Count)
            Assert.Equal(0.0, values(0))

            ' The stray is passed over and the real frame after it is plotted.
            bytes.AddRange(Recording.Frame(frame))
            tick()
            Assert.Empty(bytes)
            Assert.Equal(5.0, values(0), 6)

            ' A snapshot that starts inside a frame and ends before the next one is whole plots nothing.
            bytes.AddRange(New Byte(19) {})
            bytes.AddRange(Recording.Frame(frame).Take(30))
            tick()
            Assert.Empty(bytes)
            Assert.Equal(0.0, values(1))
        End Using
    End Sub
End Class
