Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test on a UI thread of its own, from a fresh stand-in database, and answers the
''' dialogs that the forms open, in the order the test gives; every message box is recorded.
''' </summary>
Public Class Ui
    Private Shared ReadOnly steps As New Queue(Of KeyValuePair(Of Type, Action(Of Form)))
    Private Shared ReadOnly handled As New HashSet(Of Form)
    Private Shared ReadOnly errors As New List(Of Exception)
    Public Shared ReadOnly Messages As New List(Of String)
    Public Shared ReadOnly Dir As String = GetAppPath()
    Private Shared ReadOnly boxType As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.MessageBox+MessageBoxForm")
    Private Shared ReadOnly fileType As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.CommonDialog+DialogForm")

    ' One UI thread for all tests, as the program has one (My.Application and its log are per thread).
    Private Shared ReadOnly work As New Concurrent.BlockingCollection(Of Action)

    Shared Sub New()
        Environment.SetEnvironmentVariable("FELICA_CARD_FILE", Dir & "card")
        Environment.SetEnvironmentVariable("ALSA_CONFIG_PATH", Dir & "asound.conf")
        AddHandler Application.ThreadException, Sub(s, e) errors.Add(e.Exception)
        Dim ui As New Thread(Sub()
                                 For Each job In work.GetConsumingEnumerable()
                                     job()
                                 Next
                             End Sub) With {.IsBackground = True}
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
    End Sub

    Public Shared Sub Run(body As Action)
        Microsoft.Data.Sqlite.SqliteConnection.ClearAllPools()
        File.Delete(Dir & "shutai.db")
        File.Delete(Dir & "card")
        steps.Clear() : handled.Clear() : errors.Clear() : Messages.Clear()
        Dim finished As New ManualResetEventSlim
        work.Add(Sub()
                     Dim timer = StartTimer()
                     Try
                         body()
                     Catch ex As Exception
                         errors.Add(ex)
                     End Try
                     timer.Dispose()
                     For Each f In Application.OpenForms.Cast(Of Form).ToList()
                         f.Dispose()
                     Next
                     finished.Set()
                 End Sub)
        Assert.True(finished.Wait(120000), "the UI thread hangs")
        If errors.Count > 0 Then Throw New Exception(errors(0).Message, errors(0))
        Assert.Empty(steps)
    End Sub

    ' Opens the main window as the program starts it, once its picture has loaded (Mono loads
    ' ImageLocation in the background and refuses a second load meanwhile).
    Public Shared Function Main() As frm_main
        Dim form As New frm_main
        Dim loaded = False
        AddHandler form.PictureBox2.LoadCompleted, Sub() loaded = True
        form.Show()
        WaitFor(Function() loaded)
        Return form
    End Function

    ' Puts a card with this IDm on the stand-in reader.
    Public Shared Sub PutCard(idm As String)
        File.WriteAllText(Dir & "card", idm)
    End Sub

    ' When a form of type T opens, does act with it.
    Public Shared Sub OnOpen(Of T As Form)(act As Action(Of T))
        steps.Enqueue(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) act(f)))
    End Sub

    ' Answers the next message box with the button of that text (Mono's: "Yes", "No", "OK").
    Public Shared Sub Reply(button As String)
        steps.Enqueue(New KeyValuePair(Of Type, Action(Of Form))(boxType, Sub(f) Click(f, button)))
    End Sub

    ' Chooses a file in the next open or save dialog.
    Public Shared Sub ChooseFile(path As String)
        steps.Enqueue(New KeyValuePair(Of Type, Action(Of Form))(fileType,
            Sub(f)
                f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                Click(f, "Save", "Open")
            End Sub))
    End Sub

    Public Shared Sub Click(f As Form, ParamArray texts() As String)
        f.Controls.OfType(Of Button).First(Function(b) texts.Contains(b.Text)).PerformClick()
    End Sub

    ' Lets the forms run until done is true.
    Public Shared Sub WaitFor(done As Func(Of Boolean), Optional ms As Integer = 10000)
        Dim until = Now.AddMilliseconds(ms)
        While Not done() And Now < until
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Assert.True(done(), "waited in vain")
    End Sub

    ' Mono's timer does not tick again while its Tick runs, so each dialog that a step opens
    ' is answered by a timer of its own.
    Private Shared Function StartTimer() As System.Windows.Forms.Timer
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, AddressOf Tick
        timer.Start()
        Return timer
    End Function

    Private Shared Sub Tick(sender As Object, e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            If handled.Contains(f) Or Not f.Visible Then Continue For
            Dim isBox = boxType.IsInstanceOfType(f)
            Dim isNext = steps.Count > 0 AndAlso steps.Peek().Key.IsInstanceOfType(f)
            If Not isBox And Not isNext Then Continue For
            ' Answered once each time it is shown (My.Forms shows the same instance again).
            handled.Add(f)
            Dim forget As EventHandler = Nothing
            forget = Sub() If Not f.Visible Then handled.Remove(f) : RemoveHandler f.VisibleChanged, forget
            AddHandler f.VisibleChanged, forget
            If isBox Then Messages.Add(boxType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
            If isNext Then
                Dim nested = StartTimer()
                Try
                    steps.Dequeue().Value.Invoke(f)
                Catch ex As Exception
                    errors.Add(ex)
                    f.Close()
                End Try
                nested.Dispose()
            Else
                f.Controls.OfType(Of Button).First().PerformClick()
            End If
        Next
    End Sub
End Class
