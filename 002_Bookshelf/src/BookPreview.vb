' Shows the pages of one chapter of a book as images, with drag-to-pan, stepwise zoom, page
' stepping and rotation. On load the page image names are read from the library XML into PageList,
' with BookID and ChapterID used as zero-based indexes, so both must be set before the form loads.
' ChangePage loads the current page into bmp, the unzoomed source that GetZoom always scales from.
' The shown image is either bmp or a zoomed copy, and each method disposes the image it replaces
' unless that image is bmp.
Imports System.Xml
Public Class BookPreview
    Dim m_PanStartPoint As New System.Drawing.Point

    ''' <summary>
    ''' Holds up to 1000 image file names, each relative to data/library.
    ''' </summary>
    Dim PageList(999) As String
    Dim PageAmount As Integer


    Dim bmp As Bitmap
    Dim CurrentPage As Integer = 0
    Dim ZoomFactor As Double = 1
    Public BookID As Integer
    Public ChapterID As Integer

    Private Sub BookPreview_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim Doc As New XmlDocument()
        Doc.Load("data/library/books.xml")
        Dim NodeList As XmlNodeList = Doc.SelectNodes("/library/book")
        NodeList = NodeList.Item(BookID).SelectNodes("chapter")
        NodeList = NodeList.Item(ChapterID).SelectNodes("page")
        Dim Page As XmlNode
        Dim i As Integer = 0
        For Each Page In NodeList
            PageList(i) = Page.Attributes.GetNamedItem("image").Value
            i += 1
        Next
        ' PageAmount is the last index, not the count: five pages leave i at 5 and PageAmount at
        ' 4, which ChangePage compares against to disable Next.
        PageAmount = i - 1
        ChangePage(0)
    End Sub



    Private Sub PageViewer_MouseDown(ByVal sender As System.Object,
                 ByVal e As System.Windows.Forms.MouseEventArgs) Handles PageViewer.MouseDown

        Me.Cursor = Cursors.NoMove2D
        m_PanStartPoint = New Point(e.X, e.Y)

    End Sub


    Private Sub PageViewer_MouseUp(ByVal sender As System.Object,
                 ByVal e As System.Windows.Forms.MouseEventArgs) Handles PageViewer.MouseUp
        Me.Cursor = Cursors.Default
    End Sub


    Private Sub PageViewer_MouseMove(ByVal sender As System.Object,
                    ByVal e As System.Windows.Forms.MouseEventArgs) Handles PageViewer.MouseMove

        Dim DeltaX As Integer
        Dim DeltaY As Integer
        ' Pan image if left button is down and the mouse has moved.
        If (e.Button = Windows.Forms.MouseButtons.Left) Then
            ' The delta is measured from where the drag began, so it grows for as long as the
            ' button stays down.
            DeltaX = m_PanStartPoint.X - e.X
            DeltaY = m_PanStartPoint.Y - e.Y
            ' AutoScrollPosition reads back negative but is set with positive values: with the
            ' scroll at (-100, 0) and a DeltaX of 20, the new X is 120.
            PagePanel.AutoScrollPosition = New Point(DeltaX - PagePanel.AutoScrollPosition.X,
                DeltaY - PagePanel.AutoScrollPosition.Y)
        End If
    End Sub


    ''' <summary>
    ''' Zooming in by 1 keeps ZoomFactor unchanged and just rescales bmp, which ChangePage uses to
    ''' reapply the zoom to a new page.
    ''' </summary>
    Private Sub GetZoom(zoomSize As Double, zoomIn As Boolean)
        If zoomIn = True Then
            ZoomFactor *= zoomSize
        Else
            ZoomFactor /= zoomSize
        End If
        ' The factor is cumulative from the unzoomed page: a 1000x800 page at 1.5 becomes
        ' 1500x1200.
        Dim newWidth = CInt(bmp.Width * ZoomFactor)
        Dim newHeight = CInt(bmp.Height * ZoomFactor)

        Dim bmpZoom As New Bitmap(newWidth, newHeight)

        Dim g As Graphics = Graphics.FromImage(bmpZoom)
        g.DrawImage(bmp, 0, 0, bmpZoom.Width, bmpZoom.Height)
        g.Dispose()

        ' The unzoomed page stays, as the source of the next zoom; the zoom it replaces goes.
        Dim OldImage As Image = PageViewer.Image
        PageViewer.Image = bmpZoom
        If OldImage IsNot bmp Then OldImage.Dispose()
        PagePanel.AutoScrollMinSize = PageViewer.Image.Size

        ' Starting from 1 with steps of 1.5, three zoom-ins give 3.375 and disable Zoom In, and
        ' five zoom-outs give about 0.13 and disable Zoom Out.
        If ZoomFactor > 3 Then
            ZoomInToolStripMenuItem.Enabled = False
            ZoomOutToolStripMenuItem.Enabled = True
        ElseIf ZoomFactor < 0.14 Then
            ZoomInToolStripMenuItem.Enabled = True
            ZoomOutToolStripMenuItem.Enabled = False
        Else
            ZoomInToolStripMenuItem.Enabled = True
            ZoomOutToolStripMenuItem.Enabled = True
        End If
        GC.Collect()
    End Sub


    Private Sub ChangePage(mode As Integer)
        Try
            If mode = 0 Then
                ' Mode 0 keeps CurrentPage, so Reset reloads the same page at zoom 1.
                ZoomFactor = 1
            ElseIf mode = 1 Then
                CurrentPage += 1
                PreviousPageToolStripMenuItem.Enabled = True
                If CurrentPage = PageAmount Then
                    NextPageToolStripMenuItem.Enabled = False
                End If
            ElseIf mode = -1 Then
                CurrentPage -= 1
                NextPageToolStripMenuItem.Enabled = True
                If CurrentPage = 0 Then
                    PreviousPageToolStripMenuItem.Enabled = False
                End If
            End If
            ' Both are captured before bmp is replaced, so a zoomed copy that is still shown is
            ' disposed along with the old page.
            Dim OldPage As Bitmap = bmp
            Dim OldImage As Image = PageViewer.Image
            ' A copy, so that the page's file is not held open.
            Dim PageFile As Image = Image.FromFile("data/library/" & PageList(CurrentPage))
            bmp = New Bitmap(PageFile)
            PageFile.Dispose()
            PageViewer.Image = bmp
            If OldImage IsNot OldPage Then OldImage.Dispose()
            If OldPage IsNot Nothing Then OldPage.Dispose()
            If ZoomFactor <> 1 Then
                GetZoom(1, True)
            Else
                GC.Collect()
            End If
        Catch
            MsgBox("Page does not exist!", MsgBoxStyle.Critical, "Book Preview")
        End Try
    End Sub


    Private Sub ZoomInToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZoomInToolStripMenuItem.Click
        GetZoom(1.5, True)
    End Sub

    Private Sub ZoomOutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZoomOutToolStripMenuItem.Click
        GetZoom(1.5, False)
    End Sub

    Private Sub ResetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetToolStripMenuItem.Click
        ChangePage(0)
    End Sub

    Private Sub PreviousPageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PreviousPageToolStripMenuItem.Click
        ChangePage(-1)
    End Sub

    Private Sub NextPageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NextPageToolStripMenuItem.Click
        ChangePage(1)
    End Sub

    Private Sub RotateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RotateToolStripMenuItem.Click
        ' Rotates a copy of the shown image; bmp stays unrotated, so the next zoom or page change
        ' shows the page unrotated again.
        Dim btm As New Bitmap(PageViewer.Image)
        btm.RotateFlip(RotateFlipType.Rotate90FlipNone)
        PageViewer.Image = btm
    End Sub
End Class
