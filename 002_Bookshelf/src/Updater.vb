Imports System.IO
Imports System.IO.Compression
Imports System.Net

Public Class Updater

    ''' <summary>
    ''' Kept as a field so the WebClient outlives UpdateLibrary while the asynchronous download
    ''' runs.
    ''' </summary>
    Public wc As WebClient

    Public Sub UpdateLibrary()
        wc = New WebClient()
        AddHandler wc.DownloadProgressChanged, AddressOf ProgChanged
        AddHandler wc.DownloadFileCompleted, AddressOf DownFinished
        wc.Headers.Add("User-Agent", "Mozilla/4.0 (compatible; MSIE 8.0)")
        ' Returns at once; progress goes to ProgChanged and completion to DownFinished, which does
        ' the extraction.
        wc.DownloadFileAsync(New Uri(Bookshelf.DatabaseURL), "data\database.zip")
    End Sub

    Private Sub ProgChanged(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs)
        DLprogress.Value = e.ProgressPercentage
        DLpercentage.Text = e.ProgressPercentage.ToString & "%"
        ' Bytes are divided twice by 1024 for MB, so 5,242,880 received bytes shows as "5.00".
        DLsize.Text = String.Format("{0} MB / {1} MB", ((CDec(e.BytesReceived) / 1024) / 1024).ToString("0.00"), ((CDec(e.TotalBytesToReceive) / 1024) / 1024).ToString("0.00"))
    End Sub

    ''' <summary>
    ''' Runs the extraction whenever the download ends, with no check of the download's outcome.
    ''' </summary>
    Private Sub DownFinished()
        ExtractDatabase()
    End Sub

    Public Sub ExtractDatabase()
        ' Repaints the form before the blocking extraction.
        Me.Update()
        Try
            ZipFile.ExtractToDirectory("data/database.zip", "data/library")
            File.Delete("data/database.zip")
            MsgBox("Update complete!", MsgBoxStyle.Information)
            Bookshelf.LoadBooks()
        Catch
            If MsgBox("An error occoured while downloading the update. This might be caused by an incompatible download source. Would you like to try and download using the fallback updater? During the download, Bookshelf will close.", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, "Error during download") = MsgBoxResult.Ok Then
                Bookshelf.ExternalUpdater(2)
            End If
        End Try
        ' Closes the form whether the update succeeded or failed.
        Me.Close()
    End Sub

End Class
