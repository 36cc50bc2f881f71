Imports System.Reflection

' Drives the program's forms as a user would: a library of its own in a new working folder,
' modal boxes answered from a timer, and messages pumped while the program works.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Screen
    ' Title and text of each box that Answer clicked, oldest first.
    Public ReadOnly Boxes As New List(Of String)

    ' Makes a new working folder holding data/library/books.xml and, for each name given, a
    ' small image drawn at data/library/<name>.
    Sub NewLibrary(booksXml As String, ParamArray images() As String)
        Dim folder = Path.Combine(Path.GetTempPath(), "bookshelf-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(folder, "data", "library"))
        Directory.SetCurrentDirectory(folder)
        File.WriteAllText("data/library/books.xml", booksXml)
        For Each name In images
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine("data/library", name)))
            Using picture As New Bitmap(40, 60)
                Graphics.FromImage(picture).Clear(Color.SteelBlue)
                picture.Save(Path.Combine("data/library", name), Imaging.ImageFormat.Png)
            End Using
        Next
        Boxes.Clear()
    End Sub

    ' Answers the next box that opens: types text into its text box when given, then clicks
    ' the button labelled button.
    Sub Answer(button As String, Optional text As String = Nothing)
        Dim known = Application.OpenForms.Cast(Of Form)().ToList()
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                For Each box In Application.OpenForms.Cast(Of Form)().Except(known).ToList()
                    Dim controls = AllControls(box)
                    Dim target = controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = button)
                    If target Is Nothing Then Continue For
                    timer.Stop()
                    Dim message = box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                    Boxes.Add(box.Text & ": " & If(message IsNot Nothing, message.GetValue(box),
                        String.Join(" ", controls.OfType(Of Label)().Select(Function(l) l.Text))))
                    If text IsNot Nothing Then controls.OfType(Of TextBox)().First().Text = text
                    target.PerformClick()
                    Exit For
                Next
            End Sub
        timer.Start()
    End Sub

    Private Function AllControls(parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each child As Control In parent.Controls
            found.Add(child)
            found.AddRange(AllControls(child))
        Next
        Return found
    End Function

    ' Pumps messages until done is true; fails after a minute.
    Sub WaitFor(done As Func(Of Boolean))
        Dim deadline = DateTime.Now.AddMinutes(1)
        While Not done()
            If DateTime.Now > deadline Then Throw New TimeoutException()
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ' Closes every form the test left open.
    Sub CloseAll()
        For Each open In Application.OpenForms.Cast(Of Form)().ToList()
            open.Close()
        Next
        Application.DoEvents()
    End Sub
End Module
