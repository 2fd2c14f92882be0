' Windows Forms tests share Mono's one display connection, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the dialogs that a handler opens. Under Mono the file dialogs, message boxes and
''' Metadaten are ordinary managed Forms, and a Timer started before the click ticks inside their
''' ShowDialog loop: each new dialog gets the next answer, and one with no answer left is closed.
''' </summary>
Friend Class Dialogs
    Public ReadOnly Messages As New List(Of String)
    Public Opened As Integer
    Private ReadOnly mAnswers As New Queue(Of Action(Of Form))
    Private ReadOnly mSeen As New HashSet(Of Form)

    Public Shared Function Run(click As Action, ParamArray answers() As Action(Of Form)) As Dialogs
        Dim d As New Dialogs()
        For Each a In answers
            d.mAnswers.Enqueue(a)
        Next
        d.mSeen.UnionWith(Application.OpenForms.Cast(Of Form)())
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, AddressOf d.Tick
            t.Start()
            click()
        End Using
        Return d
    End Function

    Private Sub Tick(sender As Object, e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse mSeen.Contains(f) Then Continue For
            mSeen.Add(f)
            Opened += 1
            Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text IsNot Nothing Then Messages.Add(CStr(text.GetValue(f)))
            If mAnswers.Count > 0 Then
                mAnswers.Dequeue()(f)
            Else
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>Clicks the button with this text.</summary>
    Public Shared Function Press(text As String) As Action(Of Form)
        Return Sub(f) Find(Of Button)(f, Function(b) b.Text = text).PerformClick()
    End Function

    ''' <summary>Types the path as the file name of an Open or Save dialog and accepts it.</summary>
    Public Shared Function File(path As String) As Action(Of Form)
        Return Sub(f)
                   Find(Of ComboBox)(f, Function(c) c.Text = "").Text = path
                   Find(Of Button)(f, Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
               End Sub
    End Function

    Public Shared Function Find(Of T As Control)(root As Control, match As Func(Of T, Boolean)) As T
        For Each c As Control In root.Controls
            Dim hit = TryCast(c, T)
            If hit IsNot Nothing AndAlso match(hit) Then Return hit
            hit = Find(c, match)
            If hit IsNot Nothing Then Return hit
        Next
        Return Nothing
    End Function

    ''' <summary>The control of that name in a form, as the designer named it.</summary>
    Public Shared Function Named(Of T As Control)(f As Form, name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function
End Class
