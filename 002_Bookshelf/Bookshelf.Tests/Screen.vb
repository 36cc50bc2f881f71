Imports System.Net
Imports System.Reflection
Imports System.Runtime.InteropServices

' Drives the program's forms as a user would: a library of its own in a new working folder,
' modal boxes answered from a timer, and messages pumped while the program works.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The base of the test classes: the program's My.Forms, and CloseAll after each test.
Public MustInherit Class ScreenTests
    Implements IDisposable

    Friend ReadOnly Forms As Global.Bookshelf.My.MyProject.MyForms = Global.Bookshelf.My.MyProject.Forms

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub
End Class

Module Screen
    ' Title and text of each box that Answer clicked, oldest first.
    Public ReadOnly Boxes As New List(Of String)

    ' Makes a new working folder holding data/library/books.xml and, for each name given, an
    ' image drawn at data/library/<name>, each 10 pixels wider than the one before.
    Sub NewLibrary(booksXml As String, ParamArray images() As String)
        Dim folder = Path.Combine(Path.GetTempPath(), "bookshelf-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(folder, "data", "library"))
        Directory.SetCurrentDirectory(folder)
        File.WriteAllText("data/library/books.xml", booksXml)
        For i = 0 To images.Length - 1
            Dim name = Path.Combine("data/library", images(i))
            Directory.CreateDirectory(Path.GetDirectoryName(name))
            Using picture As New Bitmap(40 + 10 * i, 60)
                Graphics.FromImage(picture).Clear(Color.SteelBlue)
                picture.Save(name, Imaging.ImageFormat.Png)
            End Using
        Next
        Boxes.Clear()
    End Sub

    ' Answers the next box that opens: types text into its text box when given, then clicks
    ' the button labelled button.
    Sub Answer(button As String, Optional text As String = Nothing)
        OnNextForm(
            Function(box)
                Dim controls = AllControls(box)
                Dim target = controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = button)
                If target Is Nothing Then Return False
                Dim message = box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                Boxes.Add(box.Text & ": " & If(message IsNot Nothing, message.GetValue(box),
                    String.Join(" ", controls.OfType(Of Control)().Where(Function(c) TypeOf c Is Label OrElse TypeOf c Is TextBox).Select(Function(c) c.Text).Where(Function(t) t <> ""))))
                If text IsNot Nothing Then controls.OfType(Of TextBox)().First().Text = text
                target.PerformClick()
                Return True
            End Function)
    End Sub

    ' Hands each form that opens from now on to act, until act returns True for one of them.
    ' After a minute without, it closes the forms that opened, so that no modal box waits for ever.
    Sub OnNextForm(act As Func(Of Form, Boolean))
        Dim known = Application.OpenForms.Cast(Of Form)().ToList()
        Dim deadline = DateTime.Now.AddMinutes(1)
        Dim timer As New Timer With {.Interval = 200}
        Timers.Add(timer)
        AddHandler timer.Tick,
            Sub()
                Dim opened = Application.OpenForms.Cast(Of Form)().Except(known).ToList()
                If opened.Any(act) OrElse DateTime.Now > deadline Then timer.Stop()
                If DateTime.Now > deadline Then opened.ForEach(Sub(f) f.Close())
            End Sub
        timer.Start()
    End Sub

    Private ReadOnly Timers As New List(Of Timer)

    ' Calls a control's protected On<Event> method, as a user's action would.
    Sub Raise(control As Control, method As String, Optional e As EventArgs = Nothing)
        control.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {If(e, EventArgs.Empty)})
    End Sub

    Private Function AllControls(parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each child As Control In parent.Controls
            found.Add(child)
            found.AddRange(AllControls(child))
        Next
        Return found
    End Function

    ' Pumps messages until done is true, taking a file that is missing or being written for
    ' false; fails after a minute.
    Sub WaitFor(done As Func(Of Boolean))
        Dim deadline = DateTime.Now.AddMinutes(1)
        Do
            Try
                If done() Then Return
            Catch ex As IOException
            End Try
            If DateTime.Now > deadline Then Throw New TimeoutException()
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ' Serves each request on 127.0.0.1 from the answers kept under its path, the next one each
    ' time (the last stays); returns the site's address.
    Function Serve(answers As Dictionary(Of String, Queue(Of Byte()))) As String
        Dim port = New Random().Next(20000, 60000)
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Servers.Add(listener)
        Dim serving As New Threading.Thread(
            Sub()
                While listener.IsListening
                    Try
                        Dim context = listener.GetContext()
                        Dim queue = answers(context.Request.Url.AbsolutePath)
                        Dim body = If(queue.Count > 1, queue.Dequeue(), queue.Peek())
                        context.Response.OutputStream.Write(body, 0, body.Length)
                        context.Response.Close()
                    Catch
                    End Try
                End While
            End Sub) With {.IsBackground = True}
        serving.Start()
        Return "http://127.0.0.1:" & port & "/"
    End Function

    Private ReadOnly Servers As New List(Of HttpListener)

    <DllImport("__Internal")>
    Private Function mono_runtime_set_main_args(argc As Integer, argv() As String) As Integer
    End Function

    Private ReadOnly TestHostArgs As String() = Environment.GetCommandLineArgs()

    ' Application.ExecutablePath is the first command-line argument: points it at a copy of the
    ' program in the working folder, so that the updaters work on the copy, not the test host.
    Sub RunFromCopy()
        File.Copy(GetType(Global.Bookshelf.Bookshelf).Assembly.Location, "Bookshelf.exe")
        mono_runtime_set_main_args(1, {Path.GetFullPath("Bookshelf.exe")})
    End Sub

    ' Closes every form the test left open, stops the timers and servers, and gives the test
    ' host back its command line.
    Sub CloseAll()
        For Each open In Application.OpenForms.Cast(Of Form)().ToList()
            open.Close()
        Next
        Timers.ForEach(Sub(t) t.Stop())
        Timers.Clear()
        Application.DoEvents()
        For Each listener In Servers
            listener.Close()
        Next
        Servers.Clear()
        mono_runtime_set_main_args(TestHostArgs.Length, TestHostArgs)
    End Sub
End Module
