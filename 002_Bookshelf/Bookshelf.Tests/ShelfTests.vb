Imports Bookshelf

' The shelf: the start, File > Change library... and File > Exit.
Public Class ShelfTests
    Inherits ScreenTests

    <Fact>
    Public Sub StartListsTheBooksByTitleInOrder()
        ' The cover sits in a subfolder, which NewLibrary creates; Emma has no cover attribute.
        NewLibrary("<library><book title='Dune' cover='covers/dune.png'/><book title='Emma'/></library>", "covers/dune.png")
        Forms.Bookshelf.Show()
        Assert.Equal({"Dune", "Emma"}, Forms.Bookshelf.BooksDisplay.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
        ' Pixel (40, 60) lies outside a 40 by 60 drawing, so the list's images are larger than the
        ' drawn cover and this pixel is read from the scaled copy. SteelBlue has more blue than
        ' red.
        Dim covers = Forms.Bookshelf.CoversList.Images.Cast(Of Image)().Select(Function(c) New Bitmap(c).GetPixel(40, 60)).ToList()
        Assert.True(covers(0).B > covers(0).R, "the drawn cover is blue")
        Assert.True(covers(1).R = covers(1).B AndAlso covers(1).R > 128, "the placeholder is light grey")
    End Sub

    <Fact>
    Public Sub StartMakesTheDataFolderAndGivesABookWithoutTitleAnEmptyOne()
        ' books.xml is empty and then the data folder is removed entirely, so the start must make
        ' the folder and show no books rather than fail.
        NewLibrary("")
        Directory.Delete("data", True)
        Forms.Bookshelf.Show()
        Assert.True(Directory.Exists("data"))
        Assert.Empty(Forms.Bookshelf.BooksDisplay.Items)

        ' CreateDirectory returns the folder's DirectoryInfo, whose FullName places the file.
        ' missing.png is never drawn.
        File.WriteAllText(Directory.CreateDirectory("data/library").FullName & "/books.xml", "<library><book cover='missing.png'/></library>")
        ' LoadBooks reloads the list on the form that is already shown.
        Forms.Bookshelf.LoadBooks()
        Assert.Equal("", Forms.Bookshelf.BooksDisplay.Items(0).Text)
    End Sub

    <Fact>
    Public Sub ChangeLibraryShowsTheKeptAddressAndKeepsTheNewOne()
        NewLibrary("<library/>")
        File.WriteAllText("data/library.conf", "http://old.test/lib.zip")
        Forms.Bookshelf.Show()
        ' The input box is modal, so the answer is arranged before the click that opens it; Answer
        ' fills the text box with the new address and clicks OK.
        Answer("OK", "http://new.test/lib.zip")
        Forms.Bookshelf.ChangeLibraryToolStripMenuItem.PerformClick()
        ' The recorded text is the box's title, then its texts: the kept address stands as the
        ' default answer, followed by the prompt.
        Assert.Equal("Change library: http://old.test/lib.zip Insert the link of the databse you would like to use:", Boxes.Single())
        Assert.Equal("http://new.test/lib.zip", File.ReadAllText("data/library.conf"))
    End Sub

    <Fact>
    Public Sub ChangeLibraryLeavesTheFileOnCancelOrAnEmptyAnswer()
        NewLibrary("<library/>")
        Forms.Bookshelf.Show()
        ' An empty answer with OK writes no library.conf.
        Answer("OK", "")
        Forms.Bookshelf.ChangeLibraryToolStripMenuItem.PerformClick()
        Assert.False(File.Exists("data/library.conf"))

        File.WriteAllText("data/library.conf", "http://old.test/lib.zip")
        ' Cancel keeps the stored address even though new text was typed.
        Answer("Cancel", "http://new.test/lib.zip")
        Forms.Bookshelf.ChangeLibraryToolStripMenuItem.PerformClick()
        Assert.Equal("http://old.test/lib.zip", File.ReadAllText("data/library.conf"))
    End Sub

    <Fact>
    Public Sub ExitClosesTheProgram()
        NewLibrary("<library/>")
        Dim shelf = Forms.Bookshelf
        shelf.Show()
        shelf.ExitToolStripMenuItem.PerformClick()
        ' Exit disposes the shelf form.
        Assert.True(shelf.IsDisposed)
    End Sub
End Class
