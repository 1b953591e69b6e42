Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading
Imports SOLNOTEC

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms on one UI thread of their own, reached through their default
''' instances as the program's modules reach them, and answers the dialogs that they open: the
''' text of each message box is kept in Messages and the box closed; a common dialog goes to
''' Answer, or else its OK button is pressed.
''' </summary>
Public Module Ui

    Public ReadOnly Messages As New ConcurrentQueue(Of String)
    Public Answer As Action(Of CommonDialog)
    Private marshal As Control
    Private watcher As Threading.Timer
    Private ReadOnly seen As New HashSet(Of Form)

    Private Sub Start()
        If marshal IsNot Nothing Then Return
        Dim ready As New ManualResetEvent(False)
        Dim t As New Thread(Sub()
                                ' Mono's own glitches in painting come here instead of its exception dialog.
                                AddHandler Application.ThreadException, Sub(sender, e) Console.WriteLine("UI thread: " & e.Exception.Message)
                                marshal = New Control()
                                marshal.CreateControl()
                                ready.Set()
                                Application.Run()
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        ready.WaitOne()
        watcher = New Threading.Timer(AddressOf Watch, Nothing, 50, 50)
        AddHandler AppDomain.CurrentDomain.ProcessExit, AddressOf TearDown
    End Sub

    ''' <summary>
    ''' Disposes the forms while Mono's X11 driver is still there: the finalizers of their buffers
    ''' fail once it is gone, and the runner would exit with an error.
    ''' </summary>
    Private Sub TearDown(ByVal sender As Object, ByVal e As EventArgs)
        Run(Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                    f.Dispose()
                Next
                CloseForms()
            End Sub)
    End Sub

    ''' <summary>Disposes the default instances of the forms.</summary>
    Private Sub CloseForms()
        Forms.out_set = Nothing
        Forms.about = Nothing
        Forms.Form1 = Nothing
        ' libgdiplus is not thread-safe: let the finalizers of the old forms' buffers run while
        ' this thread, which paints, waits.
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

    Public Sub Run(ByVal action As Action)
        Start()
        marshal.Invoke(action)
    End Sub

    Public Function Run(Of T)(ByVal f As Func(Of T)) As T
        Start()
        Return CType(marshal.Invoke(f), T)
    End Function

    Friend ReadOnly Property Forms As Global.SOLNOTEC.My.MyProject.MyForms
        Get
            Return Global.SOLNOTEC.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>The main window as the first start shows it: no settings saved yet.</summary>
    Public Function Fresh() As Form1
        Answer = Nothing
        TakeMessages()
        ' Mono keeps them in <local application data>/<company>/<exe>_<evidence>_<hash>/user.config.
        Dim exe As String = Path.GetFileName(Assembly.GetEntryAssembly().Location) & "_"
        For Each saved As String In Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "user.config", SearchOption.AllDirectories)
            If Path.GetFileName(Path.GetDirectoryName(saved)).StartsWith(exe) Then File.Delete(saved)
        Next
        Return Restart()
    End Function

    ''' <summary>A new start: the settings are read anew from what the last run saved.</summary>
    Public Function Restart() As Form1
        Return Run(Function()
                       CloseForms()
                       GetType(Settings1).GetField("defaultInstance", BindingFlags.NonPublic Or BindingFlags.Static) _
                           .SetValue(Nothing, Configuration.SettingsBase.Synchronized(New Settings1()))
                       Forms.Form1.Show()
                       Return Forms.Form1
                   End Function)
    End Function

    Public Function TakeMessages() As String()
        Dim all As New List(Of String)
        Dim m As String = Nothing
        While Messages.TryDequeue(m)
            all.Add(m)
        End While
        Return all.ToArray()
    End Function

    ''' <summary>加载文件.</summary>
    Public Sub LoadFiles(ByVal form As Form1)
        Run(Sub() form.Button3.PerformClick())
    End Sub

    ''' <summary>Calls one of a form's own event handlers, as its control's event does.</summary>
    Public Sub Raise(ByVal form As Object, ByVal handler As String, ByVal e As EventArgs)
        form.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {Nothing, e})
    End Sub

    ''' <summary>A mouse click on a control: a check box toggles, then Click is raised.</summary>
    Public Sub ClickOn(ByVal c As Control)
        c.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' The format of each character of a box by its fore colour: R the current hit (the tests paint
    ''' it red), W other hits (white), . base text (black); a line break stays, as Mono gives it no
    ''' format. Mono paints no back colours.
    ''' </summary>
    Public Function Marks(ByVal box As RichTextBox) As String
        Dim sb As New Text.StringBuilder
        Dim text As String = box.Text
        For i As Integer = 0 To box.TextLength - 1
            If text(i) = vbLf Then
                sb.Append(vbLf)
                Continue For
            End If
            box.Select(i, 1)
            Dim c As Color = box.SelectionColor
            sb.Append(If(c = Color.Red, "R", If(c = Color.White, "W", If(c = Color.Black, ".", "?"))))
        Next
        box.Select(0, 0)
        Return sb.ToString()
    End Function

    Public Function Field(ByVal o As Object, ByVal name As String) As Object
        Dim t As Type = o.GetType()
        Do While t IsNot Nothing
            Dim fi As FieldInfo = t.GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
            If fi IsNot Nothing Then Return fi.GetValue(o)
            t = t.BaseType
        Loop
        Return Nothing
    End Function

    Public Sub Press(ByVal dialog As CommonDialog, ByVal button As String)
        CType(Field(dialog, button), Button).PerformClick()
    End Sub

    Private Sub Watch(ByVal state As Object)
        Dim open As Form()
        Try
            open = Application.OpenForms.Cast(Of Form)().ToArray()
        Catch ex As Exception
            Return
        End Try
        For Each f As Form In open
            If f.Modal AndAlso f.Visible AndAlso f.IsHandleCreated Then
                SyncLock seen
                    If Not seen.Add(f) Then Continue For
                End SyncLock
                f.BeginInvoke(New Action(Sub() Reply(f)))
            End If
        Next
    End Sub

    Private Sub Reply(ByVal f As Form)
        ' A common dialog's form is shown again by its next ShowDialog.
        Dim hidden As EventHandler = Nothing
        hidden = Sub()
                     RemoveHandler f.VisibleChanged, hidden
                     SyncLock seen
                         seen.Remove(f)
                     End SyncLock
                 End Sub
        AddHandler f.VisibleChanged, hidden
        Dim dialog As CommonDialog = TryCast(Field(f, "owner"), CommonDialog)
        If f.GetType().Name = "MessageBoxForm" Then
            Messages.Enqueue(CStr(Field(f, "msgbox_text")))
            f.Close()
        ElseIf dialog Is Nothing Then
            f.Close()
        ElseIf Answer IsNot Nothing Then
            Answer(dialog)
        Else
            Press(dialog, "okButton")
        End If
    End Sub

End Module
