Imports System.Collections.Concurrent
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' The manager as the tests drive it: one thread runs all its code (its default forms are per
''' thread), started the way the program starts (Startup, then the main form's Load); the dialogs
''' it opens are answered by the handlers the test queues, message boxes with Yes or OK.
''' </summary>
Friend Module Manager

    Private ReadOnly work As New BlockingCollection(Of Action)
    Private ReadOnly answers As New ConcurrentQueue(Of KeyValuePair(Of String, Action(Of Form)))
    Friend ReadOnly MessageCaptions As New ConcurrentQueue(Of String)
    Private started As Boolean
    Private WithEvents timer As Windows.Forms.Timer

    ''' <summary>The install folder: where TalleTro.exe is (the manager's StartupDir).</summary>
    Friend ReadOnly Property InstallDir As String
        Get
            Return Path.GetDirectoryName(GetType(TalleTro.frmMain).Assembly.Location)
        End Get
    End Property

    ''' <summary>The main form (the program's default instance, on the manager's thread).</summary>
    Friend ReadOnly Property MainForm As TalleTro.frmMain
        Get
            Return Global.TalleTro.My.MyProject.Forms.frmMain
        End Get
    End Property

    ''' <summary>Runs the action on the manager's thread and waits for it; its exception is rethrown.</summary>
    Friend Sub Run(action As Action)
        SyncLock work
            If Not started Then
                started = True
                Dim t As New Thread(AddressOf Loop_) With {.IsBackground = True}
                t.SetApartmentState(ApartmentState.STA)
                t.Start()
                RunNow(AddressOf Start)
            End If
        End SyncLock
        RunNow(action)
    End Sub

    Private Sub RunNow(action As Action)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim
            work.Add(Sub()
                         Try
                             action()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        ' Answers the action left unused (it failed before its dialog) do not answer the next one's.
        Dim unused As KeyValuePair(Of String, Action(Of Form)) = Nothing
        Do While answers.TryDequeue(unused)
        Loop
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Private Sub Loop_()
        For Each a In work.GetConsumingEnumerable()
            a()
        Next
    End Sub

    ''' <summary>Startup (My.Application) and the main form's Load, as when the program starts.</summary>
    Private Sub Start()
        timer = New Windows.Forms.Timer With {.Interval = 100}
        timer.Start()
        TalleTro.gInfo = New TalleTro.ProductInfo
        TalleTro.gInfo.DBO = True
        Directory.CreateDirectory(Path.Combine(InstallDir, "Config"))
        Dim load As MethodInfo = GetType(TalleTro.frmMain).GetMethod("frmMain_Load", BindingFlags.Instance Or BindingFlags.NonPublic)
        load.Invoke(MainForm, New Object() {MainForm, EventArgs.Empty})
    End Sub

    ''' <summary>The next dialog whose type is typeName is handed to answer (which closes it).</summary>
    Friend Sub Expect(typeName As String, answer As Action(Of Form))
        answers.Enqueue(New KeyValuePair(Of String, Action(Of Form))(typeName, answer))
    End Sub

    ''' <summary>Sets a control's text by name and presses the form's OK button.</summary>
    Friend Sub Fill(f As Form, ParamArray values As String())
        For i As Integer = 0 To values.Length - 1 Step 2
            f.Controls.Find(values(i), True)(0).Text = values(i + 1)
        Next
        CType(f.Controls.Find("cmdOk", True)(0), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' Clicks a button or menu item as the user does: its Click event, through the handlers joined
    ''' to it (also when it sits on a page not shown).
    ''' </summary>
    Friend Sub Click(item As Object)
        item.GetType.GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {GetType(EventArgs)}, Nothing).Invoke(item, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Clicks a menu item whose window (form: the program's default instance) must then show without an
    ''' unhandled error, and closes that window.
    ''' </summary>
    Friend Sub Opens(item As Object, form As Func(Of Form))
        TalleTro.IGNORE_UNHANDLED_EXCEPTION = False
        Dim before As Integer = MessageCaptions.Count
        Click(item)
        Try
            For i As Integer = 1 To 20 : Application.DoEvents() : Thread.Sleep(50) : Next
            Xunit.Assert.True(form().Visible)
            Xunit.Assert.DoesNotContain(MessageCaptions.Skip(before), Function(m) m.StartsWith("System Unhandled Exception"))
        Finally
            form().Close()
        End Try
    End Sub

    ''' <summary>Answers a file dialog (Mono's dialog form): the file name, then its Save or Open button.</summary>
    Friend Sub ChooseFile(f As Form, fileName As String)
        f.Controls.OfType(Of ComboBox).First(Function(c) c.GetType Is GetType(ComboBox) AndAlso c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = fileName
        f.Controls.OfType(Of Button).First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
    End Sub

    ''' <summary>Calls one of the main form's event handlers (as its control would raise it).</summary>
    Friend Sub Raise(handler As String, e As EventArgs)
        GetType(TalleTro.frmMain).GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(MainForm, New Object() {MainForm, e})
    End Sub

    Private ReadOnly answering As New HashSet(Of Form)

    Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
        ' Only the dialog on top answers: one it opened (a message box) is answered first.
        Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Visible AndAlso x.Modal)
        If f Is Nothing OrElse answering.Contains(f) Then Exit Sub
        Dim nextAnswer As KeyValuePair(Of String, Action(Of Form)) = Nothing
        If answers.TryPeek(nextAnswer) AndAlso f.GetType.Name = nextAnswer.Key Then
            answers.TryDequeue(nextAnswer)
            ' Run from the message loop, not from this tick: the timer does not tick while its
            ' handler runs, and the answer may open dialogs of its own that it must answer.
            answering.Add(f)
            f.BeginInvoke(Sub()
                              Try
                                  nextAnswer.Value.Invoke(f)
                              Catch ex As Exception
                                  MessageCaptions.Enqueue("answer to " & f.GetType.Name & " failed: " & ex.Message)
                              Finally
                                  answering.Remove(f)
                              End Try
                          End Sub)
        ElseIf f.GetType.Name.Contains("MessageBox") Then
            Dim buttons = f.Controls.OfType(Of Button).ToList
            Dim answer As Button = If(buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes"), buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = "OK"))
            ' Mono's message box draws its text (msgbox_text) without a label.
            Dim text As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
            MessageCaptions.Enqueue(f.Text & ": " & If(text Is Nothing, String.Join(" ", f.Controls.OfType(Of Label).Select(Function(l) l.Text)), CStr(text.GetValue(f))))
            If answer IsNot Nothing Then answer.PerformClick()
        Else
            MessageCaptions.Enqueue("unexpected " & f.GetType.Name)
            f.DialogResult = DialogResult.Cancel
        End If
    End Sub

End Module
