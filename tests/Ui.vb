Imports System.Collections.Concurrent
Imports System.Collections.Generic
Imports System.IO
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' Runs test bodies on one long-lived thread in a fresh working folder: WinForms controls and the
''' My.Forms default instances belong to the thread that made them. While a body runs, message
''' boxes are answered from a queue (OK when it is empty), their titles and texts recorded and
''' handed to OnMessage first, and each
''' other modal screen is handed to OnDialog, or closed when that is not set.
''' </summary>
Friend Module Ui
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private ReadOnly Answers As New Queue(Of DialogResult)
    Private ReadOnly Handled As New HashSet(Of Form)
    Public ReadOnly Titles As New List(Of String)
    Public ReadOnly Messages As New List(Of String)
    Public OnDialog As Action(Of Form)
    Public OnMessage As Action(Of String)
    Public ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private ReadOnly Worker As Thread = StartWorker()

    Private Function StartWorker() As Thread
        Dim t As New Thread(Sub()
                                Directory.SetCurrentDirectory(Folder)
                                Dim timer As New Windows.Forms.Timer With {.Interval = 20}
                                AddHandler timer.Tick, AddressOf AnswerDialogs
                                timer.Start()
                                For Each item As Action In Work.GetConsumingEnumerable()
                                    item()
                                Next
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        Return t
    End Function

    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                If f.Visible AndAlso Handled.Add(f) Then
                    Titles.Add(f.Text)
                    Messages.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                    If OnMessage IsNot Nothing Then OnMessage(Messages.Last())
                    f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
                End If
            ElseIf f.Modal AndAlso f.Visible AndAlso Handled.Add(f) Then
                ' Later, outside this tick, so that the timer goes on answering what that shows.
                Dim handler As Action(Of Form) = If(OnDialog, Sub(d) d.Close())
                f.BeginInvoke(Sub() handler(f))
            End If
        Next
    End Sub

    ''' <summary>Runs the one-second sampling timer at a faster pace.</summary>
    Public Function SpeedUp(timer As Windows.Forms.Timer) As Windows.Forms.Timer
        Dim watcher As New Windows.Forms.Timer With {.Interval = 10}
        AddHandler watcher.Tick, Sub()
                                     If timer.Interval = 1000 Then timer.Interval = 5
                                 End Sub
        watcher.Start()
        Return watcher
    End Function

    ''' <summary>Runs body under a culture whose decimal mark is a comma, as regional settings can make it.</summary>
    Public Sub WithCommaDecimals(body As Action)
        Dim before = Thread.CurrentThread.CurrentCulture
        Dim comma = CType(Globalization.CultureInfo.GetCultureInfo("en-US").Clone(), Globalization.CultureInfo)
        comma.NumberFormat.NumberDecimalSeparator = ","
        comma.NumberFormat.NumberGroupSeparator = "."
        Thread.CurrentThread.CurrentCulture = comma
        Try
            body()
        Finally
            Thread.CurrentThread.CurrentCulture = before
        End Try
    End Sub

    ''' <summary>Runs body on the UI thread, answering message boxes with answers in turn.</summary>
    Public Sub Run(body As Action, ParamArray answers() As DialogResult)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim
            Work.Add(Sub()
                         Titles.Clear()
                         Messages.Clear()
                         OnDialog = Nothing
                         OnMessage = Nothing
                         Ui.Answers.Clear()
                         For Each a As DialogResult In answers
                             Ui.Answers.Enqueue(a)
                         Next
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         End Try
                         done.Set()
                     End Sub)
            done.Wait()
        End Using
        ' Fonts are freed by finalizers; letting them run while the UI thread is idle keeps
        ' libgdiplus from freeing one while the UI thread draws with another.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub
End Module
