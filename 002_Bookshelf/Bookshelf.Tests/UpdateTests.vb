Imports System.IO.Compression
Imports Bookshelf

' Update > Books, the fallback library updater and Update > Program.
Public Class UpdateTests
    Inherits ScreenTests

    ' A library zip of books with these titles.
    Private Function LibraryZip(ParamArray titles() As String) As Byte()
        ' The ZipArchive must be disposed before ToArray, since it writes its central directory on
        ' disposal; without that the bytes are not a readable zip.
        Using memory As New MemoryStream()
            Using archive As New ZipArchive(memory, ZipArchiveMode.Create)
                Using writer As New StreamWriter(archive.CreateEntry("books.xml").Open())
                    writer.Write("<library>" & String.Concat(titles.Select(Function(t) "<book title='" & t & "'/>")) & "</library>")
                End Using
            End Using
            Return memory.ToArray()
        End Using
    End Function

    Private Function Titles() As String()
        Return Forms.Bookshelf.BooksDisplay.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
    End Function

    <Fact>
    Public Sub BooksReplacesTheLibraryWithTheDownloadedOne()
        NewLibrary("<library><book title='Old'/><book title='Older'/></library>", "covers/old.png")
        ' A queue of one answer serves that answer to every request, because Serve never takes the
        ' last one out.
        Dim site = Serve(New Dictionary(Of String, Queue(Of Byte())) From {{"/lib.zip", New Queue(Of Byte())({LibraryZip("A", "B", "C")})}})
        File.WriteAllText("data/library.conf", site & "lib.zip")
        Forms.Bookshelf.Show()
        ' Yes answers the confirmation, which blocks PerformClick. The OK for the completion box
        ' is set up after the click returns, because the update finishes later.
        Answer("Yes")
        Forms.Bookshelf.BooksToolStripMenuItem.PerformClick()
        Answer("OK")
        ' WaitFor pumps messages until both boxes are answered and the Updater form has closed.
        WaitFor(Function() Boxes.Count = 2 AndAlso Not Application.OpenForms.OfType(Of Updater)().Any())
        Assert.Equal("Bookshelf: Update complete!", Boxes(1))
        Assert.Equal({"A", "B", "C"}, Titles())
        ' Only books.xml is left: the old covers folder goes with the old library, and the
        ' downloaded data/database.zip is removed.
        Assert.Equal({"books.xml"}, Directory.GetFileSystemEntries("data/library").Select(AddressOf Path.GetFileName))
        Assert.False(File.Exists("data/database.zip"))
    End Sub

    <Fact>
    Public Sub BooksWithoutLibraryOrWithNoChangesNothing()
        NewLibrary("<library><book title='Old'/></library>")
        Forms.Bookshelf.Show()
        Answer("OK")
        Forms.Bookshelf.BooksToolStripMenuItem.PerformClick()
        ' Without data/library.conf, a box reports the missing address and no Updater opens.
        Assert.StartsWith("No library found: No library URL found!", Boxes.Single())
        Assert.False(Application.OpenForms.OfType(Of Updater)().Any())

        File.WriteAllText("data/library.conf", "http://127.0.0.1:1/lib.zip")
        ' With an address stored, No on the confirmation keeps the library and opens no Updater;
        ' nothing needs to listen at the address.
        Answer("No")
        Forms.Bookshelf.BooksToolStripMenuItem.PerformClick()
        Assert.StartsWith("Update database: Are you sure", Boxes(1))
        Assert.True(File.Exists("data/library/books.xml"))
        Assert.False(Application.OpenForms.OfType(Of Updater)().Any())
    End Sub

    <Fact>
    Public Sub DownloadThatIsNoZipStartsTheFallbackUpdater()
        NewLibrary("<library><book title='Old'/></library>")
        ' The fallback updater works on the program at Application.ExecutablePath, so that path is
        ' pointed at a copy here.
        RunFromCopy()
        ' The first request gets bytes that are not a zip and removes them from the queue; every
        ' later request gets the zip holding the book New.
        Dim site = Serve(New Dictionary(Of String, Queue(Of Byte())) From {{"/lib.zip", New Queue(Of Byte())({Text.Encoding.ASCII.GetBytes("no zip"), LibraryZip("New")})}})
        File.WriteAllText("data/library.conf", site & "lib.zip")
        Dim shelf = Forms.Bookshelf
        shelf.Show()
        Answer("Yes")
        shelf.BooksToolStripMenuItem.PerformClick()
        Answer("OK")
        WaitFor(Function() Boxes.Count = 2)
        Assert.StartsWith("Error during download: An error occoured while downloading the update.", Boxes(1))
        ' After the download error the shelf closes, and the fallback updater fetches again and
        ' gets the real zip. WaitFor treats the file being missing or in use as not yet done.
        Assert.True(shelf.IsDisposed)
        WaitFor(Function() File.ReadAllText("data/library/books.xml").Contains("New"))
    End Sub

    <Fact>
    Public Sub ProgramPutsTheSitesProgramInPlaceOfTheOldOne()
        NewLibrary("<library/>")
        RunFromCopy()
        Dim program = Text.Encoding.ASCII.GetBytes("the site's program")
        ' The site offers version 2.0.0 along with its program bytes. Against the running version
        ' 1.0.0 shown in the expected box, an update is offered.
        Global.Bookshelf.My.MySettings.Default("UpdateSite") = Serve(New Dictionary(Of String, Queue(Of Byte())) From {
            {"/versionInfo.txt", New Queue(Of Byte())({Text.Encoding.ASCII.GetBytes("2.0.0")})},
            {"/Bookshelf.exe", New Queue(Of Byte())({program})}})
        Forms.Bookshelf.Show()
        Answer("OK")
        Forms.Bookshelf.ProgramToolStripMenuItem.PerformClick()
        Assert.Equal("Program Updater: A newer version is available!" & vbNewLine & vbNewLine & "Latest version: 2.0.0" & vbNewLine & "Current version: 1.0.0" & vbNewLine & vbNewLine & "Would you like to download it now?", Boxes.Single())
        ' OK on that box lets the copy at Bookshelf.exe be replaced with the served bytes.
        WaitFor(Function() File.ReadAllBytes("Bookshelf.exe").SequenceEqual(program))
    End Sub

    <Fact>
    Public Sub ProgramSaysLatestForTheSameVersionAndAnErrorForNoSite()
        NewLibrary("<library/>")
        RunFromCopy()
        Global.Bookshelf.My.MySettings.Default("UpdateSite") = Serve(New Dictionary(Of String, Queue(Of Byte())) From {
            {"/versionInfo.txt", New Queue(Of Byte())({Text.Encoding.ASCII.GetBytes("1.0.0")})}})
        Forms.Bookshelf.Show()
        Answer("OK")
        Forms.Bookshelf.ProgramToolStripMenuItem.PerformClick()
        ' A site version equal to the running one gives the latest-version box.
        Assert.StartsWith("Program Updater: You are using the latest version!", Boxes(0))

        ' Port 1 on loopback has no listener, so the version check fails. The error box leaves the
        ' shelf open.
        Global.Bookshelf.My.MySettings.Default("UpdateSite") = "http://127.0.0.1:1/"
        Answer("OK")
        Forms.Bookshelf.ProgramToolStripMenuItem.PerformClick()
        Assert.StartsWith("Program Updater: An error has occured while checking for updates!", Boxes(1))
        Assert.False(Forms.Bookshelf.IsDisposed)
    End Sub
End Class
