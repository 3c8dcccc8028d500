Public Class FrmBeatles
    Dim MyLocation As String
    Dim AlbumCode() As String
    Dim AlbumTitle() As String
    Dim AlbumImage() As String
    Dim Song() As String
    Dim SongAlbumCode() As String

    Private Sub FrmBeatles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MyLocation = IO.Directory.GetCurrentDirectory
        Dim MyStream As IO.StreamReader
        Dim MyData As String
        Try
            'read album file
            MyStream = New IO.StreamReader(MyLocation & "\BeatlesAlbums.txt")
            MyData = MyStream.ReadToEnd
            MyStream.Close()
        Catch ex As Exception
            MsgBox("Problem reader album file.")
            Exit Sub
        End Try
        ' TrimEnd drops a line break after the last line. Splitting on carriage return leaves each
        ' later line's line feed at its start; Trim removes it.
        Dim AlbumLines() As String = MyData.TrimEnd.Split(vbCr)
        'get rid of extraneous characters and copy data into array
        Dim I As Integer
        ReDim AlbumCode(AlbumLines.Length - 1)
        ReDim AlbumTitle(AlbumLines.Length - 1)
        ReDim AlbumImage(AlbumLines.Length - 1)
        For I = 0 To AlbumLines.Length - 1
            AlbumLines(I) = AlbumLines(I).Trim
            Dim TempArray() As String
            ' Fields are comma-separated, so a title cannot hold a comma, and each line needs
            ' three fields or indexing throws.
            TempArray = AlbumLines(I).Split(",")
            AlbumCode(I) = TempArray(0).Trim
            AlbumTitle(I) = TempArray(1).Trim
            AlbumImage(I) = TempArray(2).Trim
        Next
        'read songs file
        Try
            MyStream = New IO.StreamReader(IO.Directory.GetCurrentDirectory & "\BeatlesSongs.txt")
            MyData = MyStream.ReadToEnd
            MyStream.Close()
        Catch ex As Exception
            MsgBox("Problem reader album file.")
            Exit Sub
        End Try
        Dim SongLines() As String = MyData.TrimEnd.Split(vbCr)
        'get rid of extraneous characters and copy data into array
        Dim II As Integer
        ReDim Song(SongLines.Length - 1)
        ReDim SongAlbumCode(SongLines.Length - 1)
        For II = 0 To SongLines.Length - 1
            SongLines(II) = SongLines(II).Trim
            Dim TempArray() As String
            TempArray = SongLines(II).Split(",")
            Song(II) = TempArray(0).Trim
            SongAlbumCode(II) = TempArray(1).Trim
            ' Items are added in file order, so a list index is also the index into Song and
            ' SongAlbumCode.
            lstSongs.Items.Add(Song(II))
        Next
    End Sub

    Private Sub lstSongs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSongs.SelectedIndexChanged
        MsgBox(SongAlbumCode(lstSongs.SelectedIndex))
        ' IndexOf gives -1 when no album has this code; then no image shows.
        Dim AlbumIndex As Integer = Array.IndexOf(AlbumCode, SongAlbumCode(lstSongs.SelectedIndex))
        picAlbum.Image = If(AlbumIndex < 0, Nothing, Image.FromFile(IO.Path.Combine(MyLocation, AlbumImage(AlbumIndex))))
    End Sub
End Class
