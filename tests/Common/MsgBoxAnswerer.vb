' Test helper: answers each message box that the code under test shows, so that no test waits on
' one. While it is alive, a timer on the test's thread looks for an open message box, notes its
' text and closes it with the next queued answer (or DefaultAnswer).
Public NotInheritable Class MsgBoxAnswerer
    Implements IDisposable

    Private WithEvents tmrAnswer As New System.Windows.Forms.Timer With {.Interval = 30}
    Public ReadOnly Texts As New List(Of String)
    Public ReadOnly Answers As New Queue(Of DialogResult)
    Public DefaultAnswer As DialogResult = DialogResult.OK
    ''' <summary>Answers a box only after it has stood this long (a watchdog beside a test's own answerer).</summary>
    Public AfterMs As Integer = 0
    Private ReadOnly seen As New Dictionary(Of Form, Date)

    Public Sub New(ParamArray answers() As DialogResult)
        For Each a As DialogResult In answers
            Me.Answers.Enqueue(a)
        Next
        tmrAnswer.Start()
    End Sub

    ''' <summary>All texts shown so far, one after the other.</summary>
    Public ReadOnly Property AllText As String
        Get
            Return String.Join(vbLf, Texts)
        End Get
    End Property

    Private Sub tmrAnswer_Tick(sender As Object, e As EventArgs) Handles tmrAnswer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name <> "MessageBoxForm" OrElse Not f.Visible Then Continue For
            If Not seen.ContainsKey(f) Then seen(f) = Now
            If (Now - seen(f)).TotalMilliseconds < AfterMs Then Continue For
            Dim fld = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Texts.Add(f.Text & ": " & If(fld Is Nothing, "", CStr(fld.GetValue(f))))
            f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DefaultAnswer)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmrAnswer.Stop()
        tmrAnswer.Dispose()
    End Sub
End Class
