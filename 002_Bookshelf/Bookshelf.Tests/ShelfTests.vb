Imports Shelf = Bookshelf.Bookshelf

Public Class ShelfTests
    Implements IDisposable

    Private ReadOnly Forms As Global.Bookshelf.My.MyProject.MyForms = Global.Bookshelf.My.MyProject.Forms

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    <Fact>
    Public Sub StartListsTheBooksByTitleInOrder()
        NewLibrary("<library><book title='Dune' cover='covers/dune.png'/><book title='Emma'/></library>", "covers/dune.png")
        Forms.Bookshelf.Show()
        Assert.Equal({"Dune", "Emma"}, Forms.Bookshelf.BooksDisplay.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
    End Sub
End Class
