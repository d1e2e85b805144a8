''' <summary>The results window: rows, details, preview, rename, move, delete, checks and tips.</summary>
Public Class WorkFormTests
    ''' <summary>
    ''' Must match the audio entry in the criteria form's file type list character for character,
    ''' because ChooseFileType selects the item by this exact text.
    ''' </summary>
    Private Const Audio As String = "Audio Files (AIF, CDA, MP3, MID, WAV, WMA)  --Experimental Feature--"
    ''' <summary>
    ''' Same rule as Audio: the spaces and suffix must equal the video list entry, or the selection
    ''' in ChooseFileType will not match any item.
    ''' </summary>
    Private Const Video As String = "Video Files (3GP, AVI, MOV, MP4, MPEG, MPG, VOB) --Experimental Feature--"

    Private Shared Function Rows() As List(Of ListViewItem)
        ' A new list is built on every call, so callers see the rows as they are after the latest
        ' rename, move or delete.
        Return Program.Forms.WorkForm.MyListView.Items.Cast(Of ListViewItem).ToList()
    End Function

    Private Shared Function Names() As IEnumerable(Of String)
        ' Ordinal order puts uppercase before lowercase, so "IMG_1.JPG" sorts ahead of "a.jpg".
        ' The tests list expected names in this order.
        Return Rows().Select(Function(Row) Row.Text).OrderBy(Function(Name) Name, StringComparer.Ordinal)
    End Function

    ''' <summary>Puts an EXIF block with a description and a timestamp after the JPEG's start marker.</summary>
    Private Shared Sub AddExif(ByVal FilePath As String, ByVal Description As String, ByVal Stamp As String)
        ' Each value ends in a NUL terminator, and its length is counted with that byte. That is
        ' why the tests trim Chr(0) from the shown text.
        Dim Values As Byte()() = {Text.Encoding.ASCII.GetBytes(Description & Chr(0)), Text.Encoding.ASCII.GetBytes(Stamp & Chr(0))}
        ' Paired by index with Values: the first tag carries the description and the second the
        ' timestamp.
        Dim Tags As UShort() = {&H10E, &H132}
        Dim Tiff As New MemoryStream
        Dim Writer As New BinaryWriter(Tiff)
        ' "II" marks a little-endian TIFF header, which matches BinaryWriter's little-endian
        ' output for every integer written after it.
        Writer.Write(Text.Encoding.ASCII.GetBytes("II*" & Chr(0)))
        ' Int32 offset from the start of the TIFF header to the first directory, which begins
        ' right after this 8-byte header.
        Writer.Write(8)
        Writer.Write(CUShort(2))
        ' Header 8 + entry count 2 + two 12-byte entries + 4-byte next-directory pointer = 38, the
        ' first free byte for value data. For example, "Beach at noon" plus NUL takes bytes 38 to
        ' 51, so the timestamp starts at 52.
        Dim Offset As Integer = 8 + 2 + 2 * 12 + 4
        For Index As Integer = 0 To 1
            Writer.Write(Tags(Index))
            ' Type 2 is the TIFF ASCII type; the count written next is the byte length including
            ' the NUL.
            Writer.Write(CUShort(2))
            Writer.Write(Values(Index).Length)
            Writer.Write(Offset)
            ' Advances by each value's length so the second entry points just past the first
            ' value. The data is then written in the same order, at the offsets the entries
            ' recorded.
            Offset += Values(Index).Length
        Next
        ' A zero next-directory pointer ends the chain after this single directory.
        Writer.Write(0)
        Writer.Write(Values(0))
        Writer.Write(Values(1))
        Dim Body As Byte() = Text.Encoding.ASCII.GetBytes("Exif" & Chr(0) & Chr(0)).Concat(Tiff.ToArray()).ToArray()
        Dim Jpeg As Byte() = File.ReadAllBytes(FilePath)
        ' The segment length is big-endian and includes its own two bytes. With the sample values
        ' the TIFF part is 72 bytes and the body 78, giving 80 (bytes 0, 80). A body over 65533
        ' bytes would make CByte throw.
        Dim Segment As Byte() = {&HFF, &HE1, CByte((Body.Length + 2) \ 256), CByte((Body.Length + 2) Mod 256)}
        ' The APP1 segment goes right after the first two bytes (the JPEG start marker), and the
        ' rest of the image follows unchanged.
        File.WriteAllBytes(FilePath, Jpeg.Take(2).Concat(Segment).Concat(Body).Concat(Jpeg.Skip(2)).ToArray())
    End Sub

    ''' <summary>Writes MPEG audio frames and tags them with TagLib.</summary>
    Private Shared Sub Mp3(ByVal FilePath As String)
        ' The upper bound is 416, so each frame is 417 bytes. Only the first four header bytes are
        ' set; the rest stay zero.
        Dim Frame(416) As Byte
        Frame(0) = &HFF
        Frame(1) = &HFB
        Frame(2) = &H90
        Frame(3) = &H64
        Using Stream As FileStream = File.Create(FilePath)
            ' Twenty identical frames give both copies of the file the same content, so they form
            ' one duplicate group.
            For Count As Integer = 1 To 20
                Stream.Write(Frame, 0, Frame.Length)
            Next
        End Using
        ' The tag is written after the raw frames exist, so TagLib opens an existing audio file.
        Using Tagged As TagLib.File = TagLib.File.Create(FilePath)
            Tagged.Tag.Performers = {"The Artist"}
            Tagged.Tag.Title = "The Song"
            Tagged.Tag.Album = "The Album"
            Tagged.Save()
        End Using
    End Sub

    ''' <summary>Unlocks the file types as a freeware user can, with the Upgrade dialog's close box.</summary>
    Private Shared Sub ChooseFileType(ByVal FileType As String)
        Dim Main As CriteriaForm = Program.Forms.CriteriaForm
        Main.Show()
        ' The window opened by the About button is answered by closing it. The file type is chosen
        ' only after that dialog is gone.
        Answering(AddressOf Main.AboutButton.PerformClick, Sub(Window) Window.Close())
        Main.FileTypeList.SelectedItem = FileType
    End Sub

    <Fact>
    Public Sub J13_ResultsShowTheGroupTheTotalsAndTheScannedFolders()
        Run(Sub()
                Dim Folder As String = SearchFolder()
                Dim Out As String = Path.Combine(Folder, "out")
                Directory.CreateDirectory(Out)
                ' The copy sits in a folder that is then excluded, so its absence from the results
                ' shows the exclusion worked.
                File.Copy(Path.Combine(Folder, "a.jpg"), Path.Combine(Out, "d.jpg"))
                Answering(AddressOf Program.Forms.CriteriaForm.ExcludeButton.PerformClick, Pick(Out))
                Dim Work As WorkForm = Results()
                Assert.True(Work.Visible)
                ' Three rows from one group; "d.jpg" under the excluded folder is not listed.
                Assert.Equal({"IMG_1.JPG", "a.jpg", "b.jpg"}, Names())
                Dim Size As String = Rows()(0).SubItems(2).Text
                Assert.Matches("^\d+ KB$", Size)
                ' Every row is a copy of the same photo, so all rows must show the same rounded
                ' size text.
                Assert.All(Rows(), Sub(Row) Assert.Equal(Size, Row.SubItems(2).Text))
                ' The location column holds the folder with a trailing separator, not the full
                ' file path.
                Assert.Equal(Path.Combine(Folder, "sub") & Path.DirectorySeparatorChar, Rows().First(Function(Row) Row.Text = "IMG_1.JPG").SubItems(1).Text)
                Assert.Matches("^ 3 duplicate files found \([\d.]+ KB total\)\.$", Work.lblResults.Text)
                Assert.Equal("Recursive search was ON.", Work.lblRecSearch.Text)
                ' Scanned locations are listed in scan order. The excluded folder appears last
                ' with an "[Excluded] " prefix.
                Assert.Equal({Folder, Path.Combine(Folder, "sub"), "[Excluded] " & Out}, Work.scannedLoc.Items.Cast(Of String))
            End Sub)
    End Sub

    <Fact>
    Public Sub J14_ARowShowsThePhotoItsExifDetailsAndIcon()
        Run(Sub()
                Dim Folder As String = NewFolder()
                ' beach.jpg and its copy get identical EXIF data, and plain.jpg and its copy get
                ' none. This yields two groups, one with and one without metadata.
                AddExif(Photo(Path.Combine(Folder, "beach.jpg"), 1), "Beach at noon", "2010:07:04 12:30:00")
                File.Copy(Path.Combine(Folder, "beach.jpg"), Path.Combine(Folder, "beach2.jpg"))
                Photo(Path.Combine(Folder, "plain.jpg"), 2)
                File.Copy(Path.Combine(Folder, "plain.jpg"), Path.Combine(Folder, "plain2.jpg"))
                Add(Folder)
                Dim Work As WorkForm = Results()
                ClickRow("beach.jpg")
                ' The NUL written by AddExif may survive into the text box, so it is trimmed
                ' before comparing.
                Assert.Equal("Beach at noon", Work.DescriptionText.Text.TrimEnd(Chr(0)))
                Assert.Equal("2010:07:04 12:30:00", Work.ExposureDateText.Text.TrimEnd(Chr(0)))
                Assert.Equal(" 120 x 90 pixels", Work.ImageSizeText.Text)
                Assert.Equal("beach.jpg", Work.FileNameText.Text)
                Assert.Equal(Folder & Path.DirectorySeparatorChar, Work.FileLocationText.Text)
                Assert.Equal(120, Work.pBox.Image.Width)
                Assert.NotNull(Work.ArtPic.Image)

                Rows().First(Function(Row) Row.Text = "plain.jpg").Selected = True
                ' Selecting the row and pressing Enter must load the details the same way a click
                ' does.
                Raise(Work.MyListView, "OnKeyPress", New KeyPressEventArgs(ChrW(Keys.Enter)))
                Assert.Equal("plain.jpg", Work.FileNameText.Text)
                ' A photo without EXIF shows placeholder text instead of an empty field.
                Assert.Equal("(No Description)", Work.DescriptionText.Text)
                Assert.Equal("(No Timestamp)", Work.ExposureDateText.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub J15_AClickTogglesTheLargeViewAndADoubleClickCallsTheViewer()
        Run(Sub()
                SearchFolder()
                Dim Work As WorkForm = Results()
                ClickRow("a.jpg")
                Raise(Work.pBox, "OnClick", EventArgs.Empty)
                Dim First As Size = Work.pBox.Size
                Raise(Work.pBox, "OnClick", EventArgs.Empty)
                ' Both sizes are sorted by width before comparing, so the test holds whichever
                ' size the first click produces.
                Assert.Equal({New Size(388, 277), New Size(776, 554)}.OrderBy(Function(Item) Item.Width), {First, Work.pBox.Size}.OrderBy(Function(Item) Item.Width))
                ' The first file is not a real image for the viewer, so the double-click reports
                ' an error, answered with OK.
                Dim Messages As List(Of String) = Answering(Sub() Raise(Work.pBox, "OnDoubleClick", EventArgs.Empty), Press("OK"))
                Assert.Equal({"Unable To Open: Could not open the image."}, Messages)
                ' After the failed viewer call the preview is back at the smaller size.
                Assert.Equal(New Size(388, 277), Work.pBox.Size)
            End Sub)
    End Sub

    <Fact>
    Public Sub J16_AnAudioRowShowsTheTagAndThePlayer()
        Run(Sub()
                Dim Folder As String = NewFolder()
                Mp3(Path.Combine(Folder, "one.mp3"))
                File.Copy(Path.Combine(Folder, "one.mp3"), Path.Combine(Folder, "two.mp3"))
                ' Audio files are offered only after the file type is switched. Without this the
                ' mp3 files would not be searched.
                ChooseFileType(Audio)
                Add(Folder)
                Dim Work As WorkForm = Results()
                Assert.Equal({"one.mp3", "two.mp3"}, Names())
                ClickRow("one.mp3")
                Assert.Equal("Audio Track Details", Work.TabDetails.Text)
                Assert.Equal("Artist:", Work.Label3.Text)
                Assert.Equal("The Artist", Work.DescriptionText.Text)
                ' The photo fields are reused for audio: the size box shows the title and the
                ' timestamp box shows the album.
                Assert.Equal("The Song", Work.ImageSizeText.Text)
                Assert.Equal("The Album", Work.ExposureDateText.Text)
                Assert.True(Work.AxWindowsMediaPlayer1.Visible)
                ' The player is pointed at the full path of the clicked row.
                Assert.Equal(Path.Combine(Folder, "one.mp3"), Work.AxWindowsMediaPlayer1.URL)
            End Sub)
    End Sub

    <Fact>
    Public Sub J17_AVideoRowShowsItsTimesAndThePlayer()
        Run(Sub()
                Dim Folder As String = NewFolder()
                Dim Clip As String = Path.Combine(Folder, "clip.mp4")
                ' 8000 bytes in a repeating 0 to 250 pattern. The content is not a playable video;
                ' it only needs to be identical in both copies.
                File.WriteAllBytes(Clip, Enumerable.Range(0, 8000).Select(Function(Index) CByte(Index Mod 251)).ToArray())
                File.Copy(Clip, Path.Combine(Folder, "copy.mp4"))
                ChooseFileType(Video)
                Add(Folder)
                Dim Work As WorkForm = Results()
                ClickRow("clip.mp4")
                Assert.Equal("Video File Details", Work.TabDetails.Text)
                ' CStr formats the times with the current culture, matching how the form renders
                ' them.
                Assert.Equal(CStr(File.GetCreationTime(Clip)), Work.DescriptionText.Text)
                Assert.Equal(CStr(File.GetLastWriteTime(Clip)), Work.ImageSizeText.Text)
                Assert.Equal("Modified:", Work.Label4.Text)
                Assert.True(Work.AxWindowsMediaPlayer1.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub J18_RenameKeepsTheExtension()
        Run(Sub()
                Dim Folder As String = SearchFolder()
                File.Copy(Path.Combine(Folder, "a.jpg"), Path.Combine(Folder, "d.jpeg"))
                Dim Work As WorkForm = Results()
                ClickRow("b.jpg")
                ' A key press is raised on the name box before the text changes, as happens when a
                ' user types a new name.
                Raise(Work.FileNameText, "OnKeyPress", New KeyPressEventArgs("x"c))
                Work.FileNameText.Text = "b.png"
                Dim Messages As List(Of String) = Answering(AddressOf Work.ImageRenameButton.PerformClick, Press("OK"))
                ' Changing .jpg to .png is refused and the original file stays in place.
                Assert.Equal({"Cannot Rename File: The file exstension must be the same."}, Messages)
                Assert.True(File.Exists(Path.Combine(Folder, "b.jpg")))

                Work.FileNameText.Text = "renamed"
                ' A name given without an extension gets the original one appended, so "renamed"
                ' becomes renamed.jpg.
                Work.ImageRenameButton.PerformClick()
                Assert.True(File.Exists(Path.Combine(Folder, "renamed.jpg")))
                Assert.False(File.Exists(Path.Combine(Folder, "b.jpg")))
                Assert.Contains("renamed.jpg", Names())

                ' Renamed again without clicking the row first.
                Work.FileNameText.Text = "again.jpg"
                ' The form still holds the renamed row as current, so a second rename works
                ' without clicking it again.
                Work.ImageRenameButton.PerformClick()
                Assert.True(File.Exists(Path.Combine(Folder, "again.jpg")))
                Assert.Contains("again.jpg", Names())

                ClickRow("d.jpeg")
                Raise(Work.FileNameText, "OnKeyPress", New KeyPressEventArgs("x"c))
                Work.FileNameText.Text = "e"
                ' For a .jpeg file the bare name "e" becomes e.jpeg with no message at all, so the
                ' extension is kept as found and not normalized to .jpg.
                Assert.Empty(Answering(AddressOf Work.ImageRenameButton.PerformClick))
                Assert.True(File.Exists(Path.Combine(Folder, "e.jpeg")))
            End Sub)
    End Sub

    <Fact>
    Public Sub J19_MoveTakesTheFileToTheChosenFolderUnlessItsNameIsThere()
        Run(Sub()
                Dim Folder As String = SearchFolder()
                Dim Target As String = NewFolder()
                Dim Work As WorkForm = Results()
                ClickRow("b.jpg")
                Answering(AddressOf Work.ImageMoveButton.PerformClick, Pick(Target))
                Assert.True(File.Exists(Path.Combine(Target, "b.jpg")))
                Assert.False(File.Exists(Path.Combine(Folder, "b.jpg")))
                ' The moved row stays in the list and its location column now shows the target
                ' folder.
                Assert.Equal(Target & Path.DirectorySeparatorChar, Rows().First(Function(Row) Row.Text = "b.jpg").SubItems(1).Text)

                File.Copy(Path.Combine(Folder, "a.jpg"), Path.Combine(Target, "a.jpg"))
                ClickRow("a.jpg")
                Dim Messages As List(Of String) = Answering(AddressOf Work.ImageMoveButton.PerformClick, Pick(Target), Press("OK"))
                ' Two answers are supplied, a folder pick and an OK, and the refusal is the second
                ' captured message.
                Assert.Equal("Cannot Move File: A file with the same name exists in the destination location.", Messages(1))
                Assert.True(File.Exists(Path.Combine(Folder, "a.jpg")))

                ClickRow("IMG_1.JPG")
                ' The file is removed after the row is selected, so the move finds the path gone
                ' and reports it as missing.
                File.Delete(Path.Combine(Folder, "sub", "IMG_1.JPG"))
                Assert.Equal({"File Missing: Could not locate the file."}, Answering(AddressOf Work.ImageMoveButton.PerformClick, Press("OK")))
            End Sub)
    End Sub

    <Fact>
    Public Sub J20_DeleteAsksRecycleBinPermanentlyOrNothing()
        Run(Sub()
                Dim Folder As String = SearchFolder()
                Dim Data As String = NewFolder()
                ' Pointing XDG_DATA_HOME at a fresh folder sends the recycle bin to
                ' Data/Trash/files, so the test can check it without touching the real trash.
                Environment.SetEnvironmentVariable("XDG_DATA_HOME", Data)
                Dim Work As WorkForm = Results()
                ClickRow("a.jpg")
                Answering(AddressOf Work.ImageDeleteButton.PerformClick, Press("Yes"))
                Assert.False(File.Exists(Path.Combine(Folder, "a.jpg")))
                Assert.True(File.Exists(Path.Combine(Data, "Trash", "files", "a.jpg")))
                ClickRow("b.jpg")
                ' "No" deletes permanently: the file is gone from the folder and is not in the
                ' trash.
                Answering(AddressOf Work.ImageDeleteButton.PerformClick, Press("No"))
                Assert.False(File.Exists(Path.Combine(Folder, "b.jpg")))
                Assert.False(File.Exists(Path.Combine(Data, "Trash", "files", "b.jpg")))
                ClickRow("IMG_1.JPG")
                ' "Cancel" leaves the file in place. Only the two deleted rows drop out of the
                ' list.
                Answering(AddressOf Work.ImageDeleteButton.PerformClick, Press("Cancel"))
                Assert.True(File.Exists(Path.Combine(Folder, "sub", "IMG_1.JPG")))
                Assert.Equal({"IMG_1.JPG"}, Names())
            End Sub)
    End Sub

    <Fact>
    Public Sub J21_SmartCheckChecksAllButTheFirstOfEachGroupThenClears()
        Run(Sub()
                Dim Folder As String = SearchFolder()
                ' The extra copy of c.jpg forms a second group, so the check runs over two groups.
                File.Copy(Path.Combine(Folder, "c.jpg"), Path.Combine(Folder, "c2.jpg"))
                Dim Work As WorkForm = Results()
                Raise(Work.SmartCheck, "OnClick", EventArgs.Empty)
                ' Rows are grouped by the integer group number in their Tag. GroupBy keeps list
                ' order, so each group's first row is the one shown first.
                Dim Groups = Rows().GroupBy(Function(Row) CInt(Row.Tag)).ToList()
                Assert.Equal(2, Groups.Count)
                ' In each group the first row must stay unchecked and every later row must be
                ' checked.
                Assert.All(Groups, Sub(Group) Assert.Equal(Group.Skip(1).Select(Function(Row) True).Prepend(False), Group.Select(Function(Row) Row.Checked)))
                ' A second click on the same control clears every check.
                Raise(Work.SmartCheck, "OnClick", EventArgs.Empty)
                Assert.All(Rows(), Sub(Row) Assert.False(Row.Checked))
            End Sub)
    End Sub

    <Fact>
    Public Sub J22_DeleteAllAndMoveAllShowTheUpgradeNoticeAndChangeNothing()
        Run(Sub()
                Dim Folder As String = SearchFolder()
                Dim Work As WorkForm = Results()
                Raise(Work.SmartCheck, "OnClick", EventArgs.Empty)
                Assert.Equal({"Upgrade Information"}, Answering(AddressOf Work.DelButton.PerformClick, Press("OK")))
                Assert.Equal({"Upgrade Information"}, Answering(AddressOf Work.MoveButton.PerformClick, Press("OK")))
                Assert.Equal(3, Rows().Count)
                ' With one group of three, smart check ticks two rows. The notices leave those
                ' checks and all rows untouched.
                Assert.Equal(2, Rows().Where(Function(Row) Row.Checked).Count)
                Assert.True(File.Exists(Path.Combine(Folder, "b.jpg")) And File.Exists(Path.Combine(Folder, "sub", "IMG_1.JPG")))
            End Sub)
    End Sub

    <Fact>
    Public Sub J23_ShowTipsIsSavedAndTheTipsMessageComesOnce()
        Run(Sub()
                SearchFolder()
                ' Setting FirstTime makes the next search show the tool tips message once, when
                ' the progress button is pressed.
                ProgramSettings.Default.FirstTime = True
                Search()
                Dim Messages As List(Of String) = Answering(AddressOf Program.Forms.SearchForm.ProgressButton.PerformClick, Press("OK"))
                Assert.Single(Messages)
                Assert.StartsWith("Tool Tips Info: As you are new to this program", Messages(0))
                Dim Work As WorkForm = Program.Forms.WorkForm
                Assert.True(Work.MyToolTip.Active)
                Work.CheckBox1.Checked = False
                Assert.False(Work.MyToolTip.Active)
                ' Reloading rereads the saved settings, which proves that unticking the box was
                ' persisted and not only held in memory.
                ProgramSettings.Default.Reload()
                Assert.False(ProgramSettings.Default.ShowTips)
                ' The reload also keeps SSizeVal at the value the search left.
                Assert.Equal("6000", ProgramSettings.Default.SSizeVal)

                Work.Close()
                Work = Results()
                ' A new results window starts from the saved setting, so the box opens unticked.
                Assert.False(Work.CheckBox1.Checked)
                Work.CheckBox1.Checked = True
                Assert.True(Work.MyToolTip.Active)
                Assert.True(ProgramSettings.Default.ShowTips)
            End Sub)
    End Sub

    <Fact>
    Public Sub J24_AScannedFolderAndTheFileIconOpenTheFileManager()
        Run(Sub()
                Dim Folder As String = SearchFolder()
                Dim Bin As String = NewFolder()
                Dim Shown As String = Path.Combine(Bin, "shown")
                ' A shell script named explorer.exe appends its arguments, one line per call, to
                ' the file at Shown.
                File.WriteAllText(Path.Combine(Bin, "explorer.exe"), "#!/bin/sh" & vbLf & "echo ""$*"" >> " & Shown & vbLf)
                Process.Start("chmod", "+x " & Path.Combine(Bin, "explorer.exe")).WaitForExit()
                ' Putting Bin first on PATH makes the form start the fake script instead of any
                ' real file manager.
                Environment.SetEnvironmentVariable("PATH", Bin & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
                Dim Work As WorkForm = Results()
                ' Index 1 is the sub folder, since the scanned list starts with the root folder.
                Work.scannedLoc.SelectedIndex = 1
                Raise(Work.scannedLoc, "OnDoubleClick", EventArgs.Empty)
                ClickRow("a.jpg")
                Raise(Work.ArtPic, "OnClick", EventArgs.Empty)
                ' A folder double-click passes the folder path. The icon click passes "/select,"
                ' plus the file path so the file is highlighted.
                Dim Expected As String() = {Path.Combine(Folder, "sub"), "/select," & Path.Combine(Folder, "a.jpg")}
                ' The script runs in separate processes, so the test polls up to 100 times at 50
                ' ms (about 5 seconds) for both lines.
                For Wait As Integer = 1 To 100
                    If File.Exists(Shown) AndAlso File.ReadAllLines(Shown).Length = 2 Then Exit For
                    Threading.Thread.Sleep(50)
                Next
                Assert.Equal(Expected, File.ReadAllLines(Shown))
            End Sub)
    End Sub

    <Fact>
    Public Sub J25_UpgradeOnTheResultsOpensTheUpgradeDialog()
        Run(Sub()
                SearchFolder()
                Dim Work As WorkForm = Results()
                Assert.Equal({"Upgrade Information"}, Answering(AddressOf Work.UpgradeButton.PerformClick, Press("OK")))
                ' The button stays visible after the notice, so upgrading is still offered.
                Assert.True(Work.UpgradeButton.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub J26_ClosingTheResultsBringsBackTheMainWindowAndItsExclusions()
        Run(Sub()
                Dim Folder As String = SearchFolder()
                Dim Out As String = Directory.CreateDirectory(Path.Combine(Folder, "out")).FullName
                Answering(AddressOf Program.Forms.CriteriaForm.ExcludeButton.PerformClick, Pick(Out))
                Dim Work As WorkForm = Results()
                ' The criteria window is hidden while the results are open.
                Assert.False(Program.Forms.CriteriaForm.Visible)
                Work.Close()
                Assert.True(Program.Forms.CriteriaForm.Visible)
                ' The main list tags the exclusion with "[EXCLUDE] ", while the results window
                ' shows it as "[Excluded] ".
                Assert.Equal({Folder, "[EXCLUDE] " & Out}, Program.Forms.CriteriaForm.LocationList.Items.Cast(Of String))
            End Sub)
    End Sub
End Class
