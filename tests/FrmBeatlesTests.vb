Public Class FrmBeatlesTests
    Dim Messages As New List(Of String)

    ' Shows FrmBeatles from Folder as the program does; a timer closes each message box and
    ' keeps its text.
    Private Function Open(ByVal Folder As String) As FrmBeatles
        IO.Directory.SetCurrentDirectory(Folder)
        Dim Dismiss As New Timer With {.Interval = 50}
        AddHandler Dismiss.Tick, Sub()
                                     For Each Box As Form In Application.OpenForms.Cast(Of Form).Where(Function(F) Not TypeOf F Is FrmBeatles).ToList
                                         Messages.Add(CStr(Box.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Box)))
                                         Box.Close()
                                     Next
                                 End Sub
        Dismiss.Start()
        Dim Frm As New FrmBeatles
        AddHandler Frm.Disposed, AddressOf Dismiss.Dispose
        Frm.Show()
        Return Frm
    End Function

    ' A new folder with the data files, each ending in a line break, and a song whose album the
    ' albums file lacks.
    Private Function EndedData() As String
        Dim Folder = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath, IO.Path.GetRandomFileName)).FullName
        For Each Name In {"BeatlesAlbums.txt", "BeatlesSongs.txt", "WithTheBeatles.png"}
            IO.File.Copy(IO.Path.Combine(AppContext.BaseDirectory, Name), IO.Path.Combine(Folder, Name))
        Next
        IO.File.AppendAllText(IO.Path.Combine(Folder, "BeatlesAlbums.txt"), vbCrLf)
        IO.File.AppendAllText(IO.Path.Combine(Folder, "BeatlesSongs.txt"), vbCrLf & "Yesterday,HLP" & vbCrLf)
        Return Folder
    End Function

    Private Function Songs(ByVal Frm As FrmBeatles) As ListBox
        Return CType(Frm.Controls("lstSongs"), ListBox)
    End Function

    <Fact>
    Public Sub LoadListsEverySongInFileOrder()
        Using Frm As FrmBeatles = Open(AppContext.BaseDirectory)
            Dim Expected = IO.File.ReadAllText("BeatlesSongs.txt").Split({vbCrLf}, StringSplitOptions.None).Select(Function(L) L.Split(","c)(0))
            Assert.Equal(Expected, Songs(Frm).Items.Cast(Of String))
            Assert.Empty(Messages)
            ' Files that end in a line break give no empty last entry.
            Using Ended As FrmBeatles = Open(EndedData())
                Assert.Equal(Expected.Append("Yesterday"), Songs(Ended).Items.Cast(Of String))
            End Using
            Assert.Empty(Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingASongShowsItsAlbumCodeThenItsImage()
        Using Frm As FrmBeatles = Open(AppContext.BaseDirectory)
            Songs(Frm).SelectedItem = "All My Loving"
            Assert.Equal({"WTB"}, Messages)
            Dim Shown = CType(CType(Frm.Controls("picAlbum"), PictureBox).Image, Bitmap)
            Assert.Equal(New Bitmap("WithTheBeatles.png").GetPixel(0, 0), Shown.GetPixel(0, 0))
        End Using
        ' A song whose album is not in the albums file shows its code, then no image.
        Using Frm As FrmBeatles = Open(EndedData())
            Songs(Frm).SelectedItem = "All My Loving"
            Songs(Frm).SelectedItem = "Yesterday"
            Assert.Equal({"WTB", "WTB", "HLP"}, Messages)
            Assert.Null(CType(Frm.Controls("picAlbum"), PictureBox).Image)
        End Using
    End Sub

    <Fact>
    Public Sub AMissingDataFileIsReportedAndTheListStaysEmpty()
        Dim Folder = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath, IO.Path.GetRandomFileName)).FullName
        Using Frm As FrmBeatles = Open(Folder)
            Assert.Equal({"Problem reader album file."}, Messages)
            Assert.True(Frm.Visible)
            Assert.Empty(Songs(Frm).Items)
        End Using
        ' With the albums but no songs file, the same message is shown.
        IO.File.Copy(IO.Path.Combine(AppContext.BaseDirectory, "BeatlesAlbums.txt"), IO.Path.Combine(Folder, "BeatlesAlbums.txt"))
        Messages.Clear()
        Using Frm As FrmBeatles = Open(Folder)
            Assert.Equal({"Problem reader album file."}, Messages)
            Assert.Empty(Songs(Frm).Items)
        End Using
    End Sub
End Class
