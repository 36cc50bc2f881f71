Imports Bookshelf

' Book details and the chapter preview.
Public Class PreviewTests
    Inherits ScreenTests

    ' A book of one chapter with pages of 40, 50 and 60 pixels' width.
    Private Function OpenPreview() As BookPreview
        ' NewLibrary draws each image 10 pixels wider than the one before, so the three pages are
        ' 40, 50 and 60 wide. Every test below tells which page is shown by PageViewer.Image.Width
        ' alone.
        NewLibrary("<library><book title='Dune'><chapter name='One'><page image='p/1.png'/><page image='p/2.png'/><page image='p/3.png'/></chapter></book></library>",
                   "p/1.png", "p/2.png", "p/3.png")
        ' Both IDs are zero-based positions in books.xml, so book 0 is Dune and chapter 0 is One.
        ' They are set before Show, so the form already has them when it first appears.
        Dim preview As New BookPreview With {.BookID = 0, .ChapterID = 0}
        preview.Show()
        Return preview
    End Function

    <Fact>
    Public Sub DoubleClickedBookShowsItsDetails()
        ' Emma comes first and has no cover. Only c.png is drawn, so Dune's cover is 40 pixels
        ' wide, which is the 40 in the expected string.
        NewLibrary("<library><book title='Emma'/><book title='Dune' author='Frank Herbert' year='1965' cover='c.png'><chapter name='One'/><chapter name='Two'/></book></library>", "c.png")
        Forms.Bookshelf.Show()
        ' Item 1 is Dune, not the first book, so the details must follow the selection.
        Forms.Bookshelf.BooksDisplay.Items(1).Selected = True
        Dim shown As String = Nothing
        ' The handler is set before the double click because the assertion comes straight after
        ' Raise. shown can only be filled by then if the details form is shown modally and this
        ' timer fires inside its message loop.
        OnNextForm(
            Function(details)
                Dim d = CType(details, BookDetails)
                shown = String.Join("|", d.BookTitle.Text, d.BookAuthor.Text, d.BookYear.Text, d.BookCover.Image.Width, String.Join(",", d.ChaptersList.Items.Cast(Of String)()))
                ' Closing ends that modal loop so Raise returns, and returning True stops the
                ' timer.
                d.Close()
                Return True
            End Function)
        Raise(Forms.Bookshelf.BooksDisplay, "OnDoubleClick")
        Assert.Equal("Dune|Frank Herbert|1965|40|One,Two", shown)
    End Sub

    <Fact>
    Public Sub DetailsOfABookWithoutAttributesSayNA()
        NewLibrary("<library><book/></library>")
        ' LoadBook fills the controls without the form being shown.
        Forms.BookDetails.LoadBook(0)
        Assert.Equal({"N/A", "N/A", "N/A"}, {Forms.BookDetails.BookTitle.Text, Forms.BookDetails.BookAuthor.Text, Forms.BookDetails.BookYear.Text})
        ' With no cover attribute, the cover is the no_cover resource, which is told apart here by
        ' its size.
        Assert.Equal(Global.Bookshelf.My.Resources.no_cover.Size, Forms.BookDetails.BookCover.Image.Size)
        Assert.Empty(Forms.BookDetails.ChaptersList.Items)
    End Sub

    <Fact>
    Public Sub DoubleClickedChapterShowsItsPagesToTurnZoomRotateAndPan()
        ' Only small.png is drawn here, 40 wide. big.png is written separately at 1000 by 1200, so
        ' zoom and rotation give distinct widths.
        NewLibrary("<library><book title='Dune'><chapter name='One'/><chapter name='Two'><page image='big.png'/><page image='small.png'/></chapter></book></library>",
                   "small.png")
        ' Call is needed because a Visual Basic statement cannot start with New.
        Call New Bitmap(1000, 1200).Save("data/library/big.png", Imaging.ImageFormat.Png)
        Forms.BookDetails.LoadBook(0)
        ' Index 1 is chapter Two; chapter One has no pages.
        Forms.BookDetails.ChaptersList.SelectedIndex = 1
        Raise(Forms.BookDetails.ChaptersList, "OnDoubleClick")
        ' The preview is not modal: Raise returns with it still open. Single also checks that just
        ' one preview opened.
        Dim preview = Application.OpenForms.OfType(Of BookPreview)().Single()
        Assert.Equal("Dune - Two", preview.Text)
        Assert.Equal(1000, preview.PageViewer.Image.Width)

        preview.NextPageToolStripMenuItem.PerformClick()
        Assert.Equal(40, preview.PageViewer.Image.Width)
        preview.PreviousPageToolStripMenuItem.PerformClick()
        preview.ZoomInToolStripMenuItem.PerformClick()
        ' Zooming multiplies by 1.5, so 1000 becomes 1500, and zooming out divides back to 1000.
        Assert.Equal(1500, preview.PageViewer.Image.Width)
        preview.ZoomOutToolStripMenuItem.PerformClick()
        Assert.Equal(1000, preview.PageViewer.Image.Width)
        preview.RotateToolStripMenuItem.PerformClick()
        ' A quarter turn swaps the sides, so 1000 by 1200 becomes 1200 wide.
        Assert.Equal(1200, preview.PageViewer.Image.Width)
        ' Dragging from (50, 50) to (30, 40) moves the pointer 20 left and 10 up. The panel
        ' scrolls by 20 and 10, which AutoScrollPosition reads back as negative values.
        Raise(preview.PageViewer, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 50, 50, 0))
        Raise(preview.PageViewer, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 30, 40, 0))
        Assert.Equal(New Point(-20, -10), preview.PagePanel.AutoScrollPosition)
    End Sub

    <Fact>
    Public Sub PageItemsAreOffAtTheEnds()
        Dim preview = OpenPreview()
        ' On page 1 of 3 there is no previous page.
        Assert.False(preview.PreviousPageToolStripMenuItem.Enabled)
        preview.NextPageToolStripMenuItem.PerformClick()
        Assert.True(preview.PreviousPageToolStripMenuItem.Enabled AndAlso preview.NextPageToolStripMenuItem.Enabled)
        preview.NextPageToolStripMenuItem.PerformClick()
        ' Width 60 is page 3, the last, where Next turns off.
        Assert.Equal(60, preview.PageViewer.Image.Width)
        Assert.False(preview.NextPageToolStripMenuItem.Enabled)
        preview.PreviousPageToolStripMenuItem.PerformClick()
        preview.PreviousPageToolStripMenuItem.PerformClick()
        Assert.Equal(40, preview.PageViewer.Image.Width)
        Assert.False(preview.PreviousPageToolStripMenuItem.Enabled)
        Assert.True(preview.NextPageToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub ZoomItemsAreOffPastTheBounds()
        Dim preview = OpenPreview()
        For i = 1 To 3
            Assert.True(preview.ZoomInToolStripMenuItem.Enabled)
            preview.ZoomInToolStripMenuItem.PerformClick()
        Next
        ' Three steps of 1.5 from 40 give 60, 90 and 135. Zoom in then turns off, so 1.5 cubed is
        ' the upper bound.
        Assert.Equal(135, preview.PageViewer.Image.Width)
        Assert.False(preview.ZoomInToolStripMenuItem.Enabled)
        For i = 1 To 8
            Assert.True(preview.ZoomOutToolStripMenuItem.Enabled)
            preview.ZoomOutToolStripMenuItem.PerformClick()
        Next
        ' Eight steps down from 135 pass 90, 60, 40, then about 26.7, 17.8, 11.9 and 7.9, and end
        ' near 5.3, shown 5 wide, where zoom out turns off.
        Assert.Equal(5, preview.PageViewer.Image.Width)
        Assert.False(preview.ZoomOutToolStripMenuItem.Enabled)
        Assert.True(preview.ZoomInToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub ResetUndoesRotateAndZoom()
        Dim preview = OpenPreview()
        preview.ZoomInToolStripMenuItem.PerformClick()
        preview.RotateToolStripMenuItem.PerformClick()
        ' Zooming turns 40 by 60 into 60 by 90, and rotating swaps that to 90 by 60.
        Assert.Equal(New Size(90, 60), preview.PageViewer.Image.Size)
        preview.ResetToolStripMenuItem.PerformClick()
        Assert.Equal(New Size(40, 60), preview.PageViewer.Image.Size)
        preview.ZoomInToolStripMenuItem.PerformClick()
        ' Zooming in after the reset gives 60, which is 1.5 times 40, so the reset also returns
        ' the zoom level to 1, not only the image.
        Assert.Equal(60, preview.PageViewer.Image.Width)
    End Sub
End Class
