''' <summary>
''' Writes an .esd recording the way the Recorder does: the header through BinaryWriter.Write(String),
''' 34-byte frames of 15 big-endian Int16 values (6842 is 1.0), then the End line.
''' </summary>
Friend Module Recording
    Public Function Frame(values() As Double) As Byte()
        Dim bytes As New List(Of Byte) From {60}
        For Each v In values
            Dim raw = CShort(Math.Round(v * 6842))
            bytes.Add(CByte((raw >> 8) And &HFF))
            bytes.Add(CByte(raw And &HFF))
        Next
        bytes.AddRange({62, 13, 10})
        Return bytes.ToArray()
    End Function

    ''' <summary>
    ''' offsets holds 15 values, sensor 1 x, y, z first. The Start line is padded so that the header,
    ''' with its two-byte length prefix, fills the 251 bytes that the Viewer reads as the header.
    ''' </summary>
    Public Sub Write(path As String, offsets() As Double, frames As IEnumerable(Of Double()), Optional strayAt As Integer = -1)
        Dim header = "calibration" & vbCrLf
        For s = 0 To 4
            header &= "Sensor" & (s + 1) & ";" & offsets(3 * s) & ";" & offsets(3 * s + 1) & ";" & offsets(3 * s + 2) & vbCrLf
        Next
        header &= vbCrLf & ("Start;" & Now.ToShortDateString & ";" & Now.ToLongTimeString).PadRight(247) & vbCrLf
        Using w As New BinaryWriter(IO.File.Open(path, FileMode.Create))
            w.Write(header)
            Dim k = 0
            For Each values In frames
                ' A stray start marker, as a 60 in the data would be, with no frame of its own.
                If k = strayAt Then w.Write(CByte(60))
                w.Write(Frame(values))
                k += 1
            Next
            w.Write("End;" & Now.ToShortDateString & ";" & Now.ToLongTimeString & vbCrLf)
        End Using
    End Sub

    ''' <summary>A frame with the combined magnitude m, all on sensor 1's x axis.</summary>
    Public Function Press(m As Double) As Double()
        Dim values(14) As Double
        values(0) = m
        Return values
    End Function
End Module
