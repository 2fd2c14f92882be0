''' <summary>
''' Holds three-axis samples, per-axis offsets and a high-pass filtered copy of each axis. Load axes
''' with SetX, SetY and SetZ, set offsets, then call DoFilter before reading filtered values.
''' GetValue and GetFilteredValue turn the raw or filtered axes into a vector magnitude.
''' </summary>
Public Class Sensor
    Private mOffX As Double = 0
    Private mOffY As Double = 0
    Private mOffZ As Double = 0
    ''' <summary>
    ''' Each setter overwrites this shared count, so the axis set last decides how far DoFilter and
    ''' GetLength reach; all three arrays should have the same length.
    ''' </summary>
    Private mLength As Long = 0
    Private mX(0) As Double
    Private mY(0) As Double
    Private mZ(0) As Double

    ''' <summary>
    ''' These hold one zero element until DoFilter resizes them.
    ''' </summary>
    Private mXfiltered(0) As Double
    Private mYfiltered(0) As Double
    Private mZfiltered(0) As Double

    Public WriteOnly Property SetX() As Double()
        Set(value As Double())
            ' Copies into a fresh array, so later edits to the caller's array leave the stored
            ' samples unchanged.
            ReDim mX(value.Length - 1)
            Array.Copy(value, mX, value.Length)
            mLength = value.Length
        End Set
    End Property

    Public WriteOnly Property SetY() As Double()
        Set(value As Double())
            ReDim mY(value.Length - 1)
            Array.Copy(value, mY, value.Length)
            mLength = value.Length
        End Set
    End Property

    Public WriteOnly Property SetZ() As Double()
        Set(value As Double())
            ReDim mZ(value.Length - 1)
            Array.Copy(value, mZ, value.Length)
            mLength = value.Length
        End Set
    End Property

    Public Sub DoFilter()

        ReDim mXfiltered(mLength - 1)
        ReDim mYfiltered(mLength - 1)
        ReDim mZfiltered(mLength - 1)

        ' Each axis gets a new filter on every call, starting from zeroed history, so a rerun
        ' after changing offsets behaves like a first run and the axes never share state.
        Dim hpX As New HpFilter
        Dim hpY As New HpFilter
        Dim hpZ As New HpFilter

        For xx As Long = 0 To mLength - 1
            ' The offset is removed before filtering, so a later change to Xoff has no effect on
            ' filtered data until DoFilter runs again.
            mXfiltered(xx) = hpX.filter(mX(xx) - mOffX)
        Next

        For xx As Long = 0 To mLength - 1
            mYfiltered(xx) = hpY.filter(mY(xx) - mOffY)
        Next

        For xx As Long = 0 To mLength - 1
            mZfiltered(xx) = hpZ.filter(mZ(xx) - mOffZ)
        Next

    End Sub

    Public Property Xoff As Double
        Get
            Return mOffX
        End Get
        Set(value As Double)
            mOffX = value
        End Set
    End Property

    Public Property Yoff As Double
        Get
            Return mOffY
        End Get
        Set(value As Double)
            mOffY = value
        End Set
    End Property

    Public Property Zoff As Double
        Get
            Return mOffZ
        End Get
        Set(value As Double)
            mOffZ = value
        End Set
    End Property

    Default Public ReadOnly Property X(ByVal index As Integer) As Double
        Get
            Return mX(index)
        End Get

    End Property

    Public ReadOnly Property Xfiltered(ByVal index As Integer) As Double
        Get
            Return mXfiltered(index)
        End Get
    End Property

    Public ReadOnly Property Y(ByVal index As Integer) As Double
        Get
            Return mY(index)
        End Get

    End Property

    Public ReadOnly Property Yfiltered(ByVal index As Integer) As Double
        Get
            Return mYfiltered(index)
        End Get
    End Property

    Public ReadOnly Property Z(ByVal index As Integer) As Double
        Get
            Return mZ(index)
        End Get

    End Property

    Public ReadOnly Property Zfiltered(ByVal index As Integer) As Double
        Get
            Return mZfiltered(index)
        End Get
    End Property

    Public ReadOnly Property GetLength As Integer
        Get
            Return mLength
        End Get
    End Property

    ''' <summary>
    ''' LINQ Max over raw samples ignores offsets; before any setter runs it returns the single
    ''' initial 0.
    ''' </summary>
    Public ReadOnly Property Xmax As Double
        Get
            Return mX.Max
        End Get
    End Property

    Public ReadOnly Property Ymax As Double
        Get
            Return mY.Max
        End Get
    End Property

    Public ReadOnly Property Zmax As Double
        Get
            Return mZ.Max
        End Get
    End Property

    Public ReadOnly Property Xmin As Double
        Get
            Return mX.Min
        End Get
    End Property

    Public ReadOnly Property Ymin As Double
        Get
            Return mY.Min
        End Get
    End Property

    Public ReadOnly Property Zmin As Double
        Get
            Return mZ.Min
        End Get
    End Property

    ''' <summary>
    ''' Offsets are applied at read time, so a change takes effect at once; for example raw 3, 4, 0
    ''' with zero offsets gives sqrt(9+16+0) = 5.
    ''' </summary>
    Public Function GetValue(ByVal index As Integer) As Double
        Dim xx1 As Double = mX(index) - mOffX
        Dim yy1 As Double = mY(index) - mOffY
        Dim zz1 As Double = mZ(index) - mOffZ

        Return Math.Sqrt((xx1 * xx1) + (yy1 * yy1) + (zz1 * zz1))
    End Function

    ''' <summary>
    ''' No offset is subtracted because DoFilter already removed it.
    ''' </summary>
    Public Function GetFilteredValue(ByVal index As Integer) As Double
        Dim xx1 As Double = mXfiltered(index)
        Dim yy1 As Double = mYfiltered(index)
        Dim zz1 As Double = mZfiltered(index)

        Return Math.Sqrt((xx1 * xx1) + (yy1 * yy1) + (zz1 * zz1))
    End Function

End Class
