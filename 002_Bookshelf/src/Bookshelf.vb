Imports System.Xml
Imports System.IO
Imports System.Net
Imports System.IO.Compression

Public Class Bookshelf
    ''' <summary>
    ''' Holds the first line of data/library.conf after LoadDatabaseURL runs, or an empty string
    ''' when that file is absent.
    ''' </summary>
    Public DatabaseURL As String
    Private Sub Bookshelf_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Paths are relative to the working directory. Me.Close does not leave this method, so the
        ' books check below still runs.
        If Not Directory.Exists("data") Then
            Try
                Directory.CreateDirectory("data")
            Catch
                MsgBox("Failed to create required data files!" & vbNewLine & "Make sure the disk is not read-only!", MsgBoxStyle.Critical)
                Me.Close()
            End Try
        End If
        If System.IO.File.Exists("data/library/books.xml") Then
            LoadBooks()
        End If
    End Sub
    ''' <summary>
    ''' Shared, so it can be called without a Bookshelf instance; the form is shown and kept on top
    ''' before UpdateLibrary runs.
    ''' </summary>
    Public Shared Sub UpdateDatabase()
        Updater.Show()
        Updater.TopMost = True
        Updater.UpdateLibrary()
    End Sub
    Sub LoadDatabaseURL()
        If File.Exists("data/library.conf") Then
            ' Only the first line is kept as the URL; any later lines are ignored.
            Dim reader = My.Computer.FileSystem.OpenTextFileReader("data\library.conf")
            DatabaseURL = reader.ReadLine()
            reader.Close()
        Else
            DatabaseURL = ""
        End If
    End Sub
    Sub LoadBooks()
        ' BooksIndex ties each title to its cover in CoversList by position, and that position is
        ' what BookDetails.LoadBook later receives.
        Dim BooksIndex As Integer = 0
        Dim Xml As New XmlDocument
        BooksDisplay.Items.Clear()
        CoversList.Images.Clear()
        ' A missing or malformed books.xml throws out of this method, since only the per-book
        ' attribute reads are guarded.
        Xml.Load("data/library/books.xml")
        Dim Books As XmlNodeList = Xml.SelectNodes("/library/book")
        For Each Book As XmlNode In Books
            Try
                ' A missing cover attribute makes GetNamedItem return Nothing, so .Value throws,
                ' as does an unreadable image; the placeholder keeps images aligned with items.
                CoversList.Images.Add(Image.FromFile("data/library/" & Book.Attributes.GetNamedItem("cover").Value))
            Catch
                CoversList.Images.Add(My.Resources.no_cover)
            End Try
            Try
                BooksDisplay.Items.Add(Book.Attributes.GetNamedItem("title").Value, BooksIndex)
            Catch
                ' A book without a title still gets an empty entry, so each book node yields one
                ' item and one image.
                BooksDisplay.Items.Add("", BooksIndex)
            End Try
            BooksIndex += 1
        Next
    End Sub
    ''' <summary>
    ''' UpdateType 1 replaces the running executable from My.Settings.UpdateSite; 2 downloads the
    ''' library archive into data\library. Any other value only closes the form.
    ''' </summary>
    Sub ExternalUpdater(ByVal UpdateType As Integer)
        If Not File.Exists(Path.GetTempPath & "\update.ps1") Then
            ' The script is written from the embedded resource, and an existing copy is not
            ' overwritten.
            My.Computer.FileSystem.WriteAllBytes(Path.GetTempPath & "update.ps1", My.Resources.update, False)
        End If
        If UpdateType = 1 Then
            ' Tripled double quotes in the VB literal become escaped quotes on the PowerShell
            ' command line, so names and paths with spaces arrive as single arguments.
            Process.Start("powershell.exe", "-ExecutionPolicy bypass """ & Path.GetTempPath & "update.ps1"" -name """"""Bookshelf self-updater""""""" & " -url """ & My.Settings.UpdateSite & "Bookshelf.exe"" -path """"""" & Application.ExecutablePath & """""""")
        ElseIf UpdateType = 2 Then
            ' Encoding the double quote, dollar sign and backtick keeps the URL from ending the
            ' quoted argument or being expanded by PowerShell; for example, a$b becomes a%24b, and
            ' Nothing becomes empty.
            Dim SafeURL As String = If(DatabaseURL, "").Replace("""", "%22").Replace("$", "%24").Replace("`", "%60")
            Process.Start("powershell.exe", "-ExecutionPolicy bypass """ & Path.GetTempPath & "update.ps1"" -name """"""Bookshelf library fallback updater""""""" & " -url """ & SafeURL & """ -path """"""" & Application.StartupPath & "\data\library"""""" -archive -cleanup")
        End If
        ' Closing lets the script replace files this process may hold open.
        Me.Close()
    End Sub
    Private Sub BooksToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BooksToolStripMenuItem.Click
        If Not File.Exists("data/library.conf") Then
            MsgBox("No library URL found!" & vbNewLine & "Please add it by going to File > Change library.", vbCritical, "No library found")
            Exit Sub
        End If
        LoadDatabaseURL()
        If MsgBox("Are you sure you want to update the database?" & vbNewLine & "This will delete the existing one.", vbQuestion + vbYesNo, "Update database") = vbYes Then
            Try
                If Directory.Exists("data/library") Then
                    ' Subfolders and files are deleted separately, so data/library itself stays
                    ' for the updater to fill.
                    For Each SubDirectory As String In Directory.GetDirectories("data/library")
                        Directory.Delete(SubDirectory, True)
                    Next
                    For Each LibraryFile As String In Directory.GetFiles("data/library")
                        File.Delete(LibraryFile)
                    Next
                End If
                UpdateDatabase()
            Catch
                MsgBox("Cannot proceed with the update as the files are currently in use. The fallback updater will now start, and Bookshelf will close.", vbExclamation, "Library in use")
                ' Any deletion failure hands the job to the external script, which then works
                ' while Bookshelf is closed.
                ExternalUpdater(2)
            End Try
        End If
    End Sub
    Private Sub BooksDisplay_DoubleClick(sender As Object, e As EventArgs) Handles BooksDisplay.DoubleClick
        ' The selected position matches the book's order in books.xml, because LoadBooks adds
        ' items in document order.
        If BooksDisplay.SelectedIndices(0) <> -1 Then
            BookDetails.LoadBook(BooksDisplay.SelectedIndices(0))
            BookDetails.ShowDialog()
        End If
    End Sub

    Private Sub ProgramToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProgramToolStripMenuItem.Click
        Try
            ' Versions are compared as exact strings, so any difference, even an older remote
            ' version, is offered as newer.
            Dim LocalVersion As String = FileVersionInfo.GetVersionInfo(Application.ExecutablePath).ProductVersion
            Dim URL As String = My.Settings.UpdateSite & "versionInfo.txt"
            Dim Request As HttpWebRequest = WebRequest.Create(URL)
            ' The 5000 ms timeout bounds the wait; timeouts and HTTP or network errors land in the
            ' Catch below.
            Request.Timeout = 5000
            Dim Response As HttpWebResponse = Request.GetResponse()
            Dim Stream As StreamReader = New StreamReader(Response.GetResponseStream)
            Dim RemoteVersion As String = Stream.ReadLine
            Stream.Close()
            If LocalVersion = RemoteVersion Then
                MsgBox("You are using the latest version!" & vbNewLine & vbNewLine & "Current version: " & LocalVersion, MsgBoxStyle.Information, "Program Updater")
            Else
                If MsgBox("A newer version is available!" & vbNewLine & vbNewLine & "Latest version: " & RemoteVersion & vbNewLine & "Current version: " & LocalVersion & vbNewLine & vbNewLine & "Would you like to download it now?",
                    vbInformation + vbOKCancel, "Program Updater") = vbOK Then
                    ExternalUpdater(1)
                End If
            End If
        Catch
            MsgBox("An error has occured while checking for updates!" & vbNewLine & "Make sure you have a stable Internet connection.", vbCritical, "Program Updater")
        End Try
    End Sub

    Private Sub ChangeLibraryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChangeLibraryToolStripMenuItem.Click
        LoadDatabaseURL()
        ' The current URL is the default text; Cancel returns an empty string, which the check
        ' below treats as no change.
        Dim URL As String = InputBox("Insert the link of the databse you would like to use:", "Change library", Me.DatabaseURL)
        If Not String.IsNullOrEmpty(URL) Then
            Try
                File.WriteAllText("data\library.conf", URL)
            Catch
                MsgBox("Failed to change library!" & vbNewLine & "Make sure the disk is not read-only.", MsgBoxStyle.Critical)
            End Try
        End If
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class
