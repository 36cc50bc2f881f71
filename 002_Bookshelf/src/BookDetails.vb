' Fills the book details form from one book element of the library XML file: its cover image,
' title, author, year and chapter names. LoadBook must run first, since it sets BookID, which the
' chapter double-click handler passes to a new preview window along with the chosen chapter's
' index.
Imports System
Imports System.IO.Compression
Imports System.Xml

Public Class BookDetails

    Public BookID As Integer

    Public Sub LoadBook(ByVal book As Integer)
        Dim doc As New XmlDocument
        doc.Load("data/library/books.xml")
        ' book is a zero-based position among the book elements.
        Dim NodeList As XmlNodeList = doc.SelectNodes("/library/book")
        ' Each field has its own Try, so a missing attribute or unloadable cover falls back alone
        ' without losing the others.
        Try
            BookCover.Image = Image.FromFile("data/library/" & (NodeList(book).Attributes.GetNamedItem("cover").Value))
        Catch
            BookCover.Image = My.Resources.no_cover
        End Try
        Try
            BookTitle.Text = (NodeList(book).Attributes.GetNamedItem("title").Value)
        Catch
            BookTitle.Text = "N/A"
        End Try
        Try
            BookAuthor.Text = (NodeList(book).Attributes.GetNamedItem("author").Value)
        Catch
            BookAuthor.Text = "N/A"
        End Try
        Try
            BookYear.Text = (NodeList(book).Attributes.GetNamedItem("year").Value)
        Catch
            BookYear.Text = "N/A"
        End Try
        ChaptersList.Items.Clear()
        ' Chapters are added in document order, so a list index equals that chapter's position
        ' among the book's chapter elements.
        NodeList = NodeList(book).SelectNodes("chapter")
        For Each node As XmlNode In NodeList
            ChaptersList.Items.Add(node.Attributes.GetNamedItem("name").Value)
        Next
        BookID = book
    End Sub

    Private Sub ChaptersList_DoubleClick(sender As Object, e As EventArgs) Handles ChaptersList.DoubleClick
        ' An index of -1 means no chapter is selected.
        If Not ChaptersList.SelectedIndex = -1 Then
            Dim preview As New BookPreview
            preview.Text = BookTitle.Text & " - " & ChaptersList.SelectedItem.ToString
            preview.BookID = BookID
            preview.ChapterID = ChaptersList.SelectedIndex
            preview.Show()
        End If
    End Sub
End Class
