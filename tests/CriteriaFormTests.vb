''' <summary>The main window: start, search folders, options, settings, search and cancel.</summary>
Public Class CriteriaFormTests

    <Fact>
    Public Sub J1_StartsInFreewareModeWithTheLockedOptionsDisabled()
        ' Run resets the forms and settings first, so this checks the state a first start
        ' produces.
        Run(Sub()
                Dim Main As CriteriaForm = Program.Forms.CriteriaForm
                Main.Show()
                Assert.Equal("Duplicate Photo Finder (Freeware Mode)", Main.Text)
                Assert.Equal("Upgrade", Main.AboutButton.Text)
                ' The file type list and both size controls stay locked, with the size box on and
                ' its limit at 6000.
                Assert.False(Main.FileTypeList.Enabled)
                Assert.False(Main.IgnoreFileSize.Enabled)
                Assert.False(Main.FileLenMax.Enabled)
                Assert.Equal("6000", Main.FileLenMax.Text)
                Assert.True(Main.IgnoreFileSize.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub J2_AddListsAFolderDropsARepeatAndRefusesANestedOne()
        Run(Sub()
                Dim Folder As String = NewFolder()
                Directory.CreateDirectory(Path.Combine(Folder, "child"))
                Dim Main As CriteriaForm = Program.Forms.CriteriaForm
                ' Add shows the main window and answers the folder dialog that AddButton opens
                ' with Folder.
                Add(Folder)
                Assert.Equal({Folder}, Main.LocationList.Items.Cast(Of String))
                Assert.True(Main.SearchButton.Enabled)

                ' Picking the listed folder again gets no answer beyond the dialog; any message
                ' box would be closed unanswered, and the list must still hold one entry.
                Answering(AddressOf Main.AddButton.PerformClick, Pick(Folder))
                Assert.Equal({Folder}, Main.LocationList.Items.Cast(Of String))
                ' Answering returns each modal window's title in order, so Messages(0) is the
                ' folder dialog and Messages(1) is the message box as "title: text".
                Dim Messages As List(Of String) = Answering(AddressOf Main.AddButton.PerformClick, Pick(Path.Combine(Folder, "child")), Press("OK"))
                Assert.StartsWith("Oops.: The search location you selected conflicts", Messages(1))
                Assert.Equal({Folder}, Main.LocationList.Items.Cast(Of String))
                ' A grandchild two levels down is refused like a direct child.
                Messages = Answering(AddressOf Main.AddButton.PerformClick, Pick(Directory.CreateDirectory(Path.Combine(Folder, "child", "deeper")).FullName), Press("OK"))
                Assert.StartsWith("Oops.", Messages(1))

                ' A folder whose name begins the listed one's is its sibling, not its parent.
                Dim Sibling As String = Directory.CreateDirectory(Folder.Remove(Folder.Length - 1)).FullName
                ' Assert.Single means only the folder dialog's title was seen, so no conflict
                ' message opened for the sibling.
                Assert.Single(Answering(AddressOf Main.AddButton.PerformClick, Pick(Sibling)))
                Assert.Equal({Folder, Sibling}, Main.LocationList.Items.Cast(Of String))
            End Sub)
    End Sub

    <Fact>
    Public Sub J3_RemoveTakesTheSelectedFolderAndAnEmptyListUnlocksSubfolders()
        Run(Sub()
                Dim Main As CriteriaForm = Program.Forms.CriteriaForm
                Dim Kept As String = NewFolder()
                Add(Kept)
                Add(NewFolder())
                ' Checking CheckBox1 clears DoRecursiveSearch and disables the box, as J5 shows.
                Main.CheckBox1.Checked = True
                ' Add appends, so index 1 is the second folder added.
                Main.LocationList.SelectedIndex = 1
                Main.RemoveButton.PerformClick()
                Assert.Equal({Kept}, Main.LocationList.Items.Cast(Of String))
                Assert.True(Main.SearchButton.Enabled)
                ' With one folder still listed, the box stays locked.
                Assert.False(Main.CheckBox1.Enabled)
                Main.LocationList.SelectedIndex = 0
                Main.RemoveButton.PerformClick()
                Assert.Empty(Main.LocationList.Items)
                Assert.False(Main.SearchButton.Enabled)
                ' Emptying the list enables and unchecks the box and puts DoRecursiveSearch back
                ' to True.
                Assert.True(Main.CheckBox1.Enabled)
                Assert.False(Main.CheckBox1.Checked)
                Assert.True(DoRecursiveSearch)
            End Sub)
    End Sub

    <Fact>
    Public Sub J4_ExcludeListsAFolderOnceAndNeverASearchRoot()
        Run(Sub()
                Dim Main As CriteriaForm = Program.Forms.CriteriaForm
                Dim Folder As String = NewFolder()
                Dim Other As String = Directory.CreateDirectory(Path.Combine(Folder, "other")).FullName
                Add(Folder)
                Answering(AddressOf Main.ExcludeButton.PerformClick, Pick(Other))
                ' An excluded folder is listed after the search root with the "[EXCLUDE] " prefix.
                Assert.Equal({Folder, "[EXCLUDE] " & Other}, Main.LocationList.Items.Cast(Of String))
                Dim Messages As List(Of String) = Answering(AddressOf Main.ExcludeButton.PerformClick, Pick(Other), Press("OK"))
                Assert.Equal("Exclude Folder: The folder you selected is already being excluded from the search.", Messages(1))
                ' A folder already listed as a search root cannot be excluded, and the list keeps
                ' its two entries.
                Messages = Answering(AddressOf Main.ExcludeButton.PerformClick, Pick(Folder), Press("OK"))
                Assert.Equal("Exclude Folder: This folder cannot be excluded because it's been added to the search list.", Messages(1))
                Assert.Equal(2, Main.LocationList.Items.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub J5_DoNotSearchSubfoldersLocksTheBoxAndLeavesThemOut()
        Run(Sub()
                Dim Main As CriteriaForm = Program.Forms.CriteriaForm
                Main.Show()
                ' The flag changes as soon as the box is checked, before any search runs.
                Main.CheckBox1.Checked = True
                Assert.False(DoRecursiveSearch)
                Assert.False(Main.CheckBox1.Enabled)
                Assert.True(Main.checkboxInfo.Visible)
                SearchFolder()
                Dim Work As WorkForm = Results()
                ' SearchFolder puts a copy of a.jpg at sub/IMG_1.JPG; without recursion only a.jpg
                ' and b.jpg match, and c.jpg has no equal. The names are sorted because row order
                ' is not fixed.
                Assert.Equal({"a.jpg", "b.jpg"}, Work.MyListView.Items.Cast(Of ListViewItem).Select(Function(Row) Row.Text).OrderBy(Function(Name) Name))
                Assert.Equal("Recursive search was OFF.", Work.lblRecSearch.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub J6_FileLenMaxTakesDigitsOnlyAndSmallerFilesAreLeftOut()
        Run(Sub()
                Dim Main As CriteriaForm = Program.Forms.CriteriaForm
                Main.Show()
                Dim Letter As New KeyPressEventArgs("a"c)
                ' Raise calls the protected OnKeyPress through reflection; a letter comes back as
                ' Chr(0), while a digit passes through unchanged.
                Raise(Main.FileLenMax, "OnKeyPress", Letter)
                Assert.Equal(Chr(0), Letter.KeyChar)
                Dim Digit As New KeyPressEventArgs("7"c)
                Raise(Main.FileLenMax, "OnKeyPress", Digit)
                Assert.Equal("7"c, Digit.KeyChar)

                Dim Folder As String = NewFolder()
                ' New Byte(5998) makes 5999 bytes, one under the 6000 limit, so RecursiveSearch's
                ' TheLen >= TheMaxFileLen test drops both equal files and no duplicates are
                ' reported.
                File.WriteAllBytes(Path.Combine(Folder, "small1.jpg"), New Byte(5998) {})
                File.WriteAllBytes(Path.Combine(Folder, "small2.jpg"), New Byte(5998) {})
                Add(Folder)
                Assert.Equal({"No Duplicates: No duplicate photos found"}, Search(Press("OK")))

                ' The window that AboutButton opens is closed without an answer; after that the
                ' file type list and the size limit box are enabled.
                Answering(AddressOf Main.AboutButton.PerformClick, Sub(Window) Window.Close())
                Assert.True(Main.FileTypeList.Enabled)
                Assert.True(Main.FileLenMax.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub J7_RememberedSettingsComeBackAtTheNextStart()
        Run(Sub()
                Dim Main As CriteriaForm = Program.Forms.CriteriaForm
                Dim Folder As String = NewFolder()
                Add(Folder)
                ' An exclude entry is put straight into the list, so the saved settings hold both
                ' kinds of entry.
                Main.LocationList.Items.Add("[EXCLUDE] " & Path.Combine(Folder, "x"))
                Main.CheckBox1.Checked = True
                Main.RememberSettings.Checked = True
                ' Closing with RememberSettings checked saves the list and the box states.
                Raise(Main, "OnFormClosing", New FormClosingEventArgs(CloseReason.UserClosing, False))
                ' Clearing the form makes the next Program.Forms.CriteriaForm read build a new
                ' one, and Reload reads back what was just saved.
                Program.Forms.CriteriaForm = Nothing
                ProgramSettings.Default.Reload()

                Main = Program.Forms.CriteriaForm
                Main.Show()
                Assert.Equal({Folder, "[EXCLUDE] " & Path.Combine(Folder, "x")}, Main.LocationList.Items.Cast(Of String))
                Assert.True(Main.CheckBox1.Checked)
                ' The restored checkbox brings back DoRecursiveSearch = False too, and the search
                ' button is enabled because the list is not empty.
                Assert.False(DoRecursiveSearch)
                Assert.True(Main.RememberSettings.Checked)
                Assert.True(Main.SearchButton.Enabled)
                Assert.Equal("6000", Main.FileLenMax.Text)
                Assert.Equal("Duplicate Photo Finder (Freeware Mode)", Main.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Load_KeepsExcludeEntriesAndReportsAndDropsMissingFolders()
        Run(Sub()
                Dim Folder As String = NewFolder()
                With ProgramSettings.Default
                    .SSettings = True
                    ' The list mixes a real folder, an exclude entry for a folder that does not
                    ' exist, and two root paths that do not exist.
                    .SLocations.AddRange({Folder, "[EXCLUDE] /nowhere/x", Path.Combine(Folder, "gone"), "/no"})
                End With
                Dim Messages As List(Of String) = Answering(AddressOf Program.Forms.CriteriaForm.Show, Press("OK"))
                ' A single message box covers both missing roots.
                Assert.Equal({"Duplicate Photo Finder: One or more saved search locations could not be found and will be removed from the list."}, Messages)
                ' The missing roots are dropped, but the exclude entry is kept even though its
                ' folder does not exist.
                Assert.Equal({Folder, "[EXCLUDE] /nowhere/x"}, Program.Forms.CriteriaForm.LocationList.Items.Cast(Of String))
            End Sub)
    End Sub

    <Fact>
    Public Sub J8_SearchGroupsTheFilesOfEqualContent()
        Run(Sub()
                SearchFolder()
                ' Search gets no answers, and the empty result shows that no modal window opened
                ' during a search that finds duplicates.
                Assert.Empty(Search())
                Assert.Equal("Results...", Program.Forms.SearchForm.ProgressButton.Text)
                Dim Rows As List(Of ListViewItem) = Program.Forms.WorkForm.MyListView.Items.Cast(Of ListViewItem).ToList()
                ' a.jpg, b.jpg and sub/IMG_1.JPG are byte copies, so the search returns all three.
                ' Ordinal order puts the upper-case name first.
                Assert.Equal({"IMG_1.JPG", "a.jpg", "b.jpg"}, Rows.Select(Function(Row) Row.Text).OrderBy(Function(Name) Name, StringComparer.Ordinal))
                Assert.All(Rows, Sub(Row)
                                     ' All three copies share group Tag 1 and its colour,
                                     ' LightCoral.
                                     Assert.Equal(1, Row.Tag)
                                     Assert.Equal(Color.LightCoral, Row.BackColor)
                                 End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub J8_SearchWithoutDuplicatesSaysSoAndShowsTheMainWindow()
        Run(Sub()
                Dim Folder As String = NewFolder()
                ' Equal sizes, so both are hashed; they differ only in bytes above 127.
                File.WriteAllBytes(Path.Combine(Folder, "one.jpg"), Enumerable.Repeat(CByte(200), 7000).ToArray())
                ' Both files are 7000 bytes, above the 6000 limit, so the size filter keeps them.
                File.WriteAllBytes(Path.Combine(Folder, "two.jpg"), Enumerable.Repeat(CByte(201), 7000).ToArray())
                Add(Folder)
                Assert.Equal({"No Duplicates: No duplicate photos found"}, Search(Press("OK")))
                ' After OK, the main window is shown again and the search window is hidden.
                Assert.True(Program.Forms.CriteriaForm.Visible)
                Assert.False(Program.Forms.SearchForm.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub J9_CancelAndTheCloseBoxStopTheSearch()
        Run(Sub()
                SearchFolder()
                ' Later clicks ProgressButton once ListBox1 holds more than two entries. The click
                ' lands mid-search, when RecursiveSearch's Application.DoEvents lets the timer
                ' run.
                Later(AddressOf Program.Forms.SearchForm.ProgressButton.PerformClick, Function() Program.Forms.SearchForm.ListBox1.Items.Count > 2)
                ' Cancel asks for confirmation; answering Yes leaves no result rows.
                Assert.Equal({"Cancel Search: Are you sure you want to cancel the search?"}, Search(Press("Yes")))
                Assert.Empty(Program.Forms.WorkForm.MyListView.Items)
                Assert.True(Program.Forms.CriteriaForm.Visible)
                Assert.False(Program.Forms.SearchForm.Visible)

                ' Closing the search window the same way also stops the search, with no
                ' confirmation asked, so Search sees no modal window.
                Later(AddressOf Program.Forms.SearchForm.Close, Function() Program.Forms.SearchForm.ListBox1.Items.Count > 2)
                Assert.Empty(Search())
                Assert.Empty(Program.Forms.WorkForm.MyListView.Items)
                Assert.True(Program.Forms.CriteriaForm.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub J10_AWrongKeyCodeLeavesFreewareModeAndOkHidesTheDialog()
        Run(Sub()
                Dim Main As CriteriaForm = Program.Forms.CriteriaForm
                Main.Show()
                ' The answer fills all five code boxes with "0" and presses OKButton. The only
                ' title seen is the upgrade window's own, so the wrong code shows no message box.
                Dim Messages As List(Of String) = Answering(AddressOf Main.AboutButton.PerformClick,
                    Sub(Window)
                        With Program.Forms.UpgradeForm
                            For Each Box As TextBox In { .KC1, .KC2, .KC3, .KC4, .KC5}
                                Box.Text = "0"
                            Next
                            .OKButton.PerformClick()
                        End With
                    End Sub)
                Assert.Equal({"Upgrade Information"}, Messages)
                Assert.True(Main.Enabled)
                Assert.False(Program.Forms.UpgradeForm.Visible)
                ' The dialog and its Label5 are hidden, the main window is enabled again, and
                ' freeware mode, IsUgraded and the saved UpgradedUser flag are unchanged.
                Assert.False(Program.Forms.UpgradeForm.Label5.Visible)
                Assert.Equal("Duplicate Photo Finder (Freeware Mode)", Main.Text)
                Assert.Equal("Upgrade", Main.AboutButton.Text)
                Assert.False(IsUgraded)
                Assert.False(ProgramSettings.Default.UpgradedUser)
            End Sub)
    End Sub

    <Fact>
    Public Sub RecursiveSearch_ListsSizeAndPathOfMatchingFilesByItsRules()
        Run(Sub()
                Dim Folder As String = NewFolder()
                Dim Upper As String = Photo(Path.Combine(Folder, "A.JPG"), 1)
                Dim Deep As String = Photo(Path.Combine(Folder, "sub", "deep.jpg"), 2)
                Dim Small As String = Path.Combine(Folder, "small.jpg")
                File.WriteAllBytes(Small, New Byte(99) {})
                Photo(Path.Combine(Folder, "other.png"), 3)
                Photo(Path.Combine(Folder, "out", "gone.jpg"), 4)
                ' Entry builds the expected "size*path" text that RecursiveSearch adds for a file.
                Dim Entry As Func(Of String, String) = Function(FilePath) New FileInfo(FilePath).Length & "*" & FilePath
                Dim Found As New ListBox
                TheIgnoreFileLenOption = True
                TheMaxFileLen = 6000
                DoRecursiveSearch = True
                ' The limit is on with 6000 bytes, so the 100-byte small.jpg is left out. Photo's
                ' noise JPEGs are larger than this.
                FolderExcludeArray = {Path.Combine(Folder, "out")}
                RecursiveSearch(Folder, "*.jpg", Found)
                ' A.JPG matches "*.jpg" because name and pattern are both lower-cased; the
                ' "*.jpeg" pass adds nothing.
                RecursiveSearch(Folder, "*.jpeg", Found)
                Assert.Equal({Entry(Upper), Entry(Deep)}.OrderBy(Function(Item) Item), Found.Items.Cast(Of String).OrderBy(Function(Item) Item))
                ' "out" is rejected by the exclude check before it reaches scannedLoc. The second
                ' pass adds no repeats, because scannedLoc is checked with Contains first.
                Assert.Equal({Folder, Path.Combine(Folder, "sub")}, Program.Forms.WorkForm.scannedLoc.Items.Cast(Of String))

                Found.Items.Clear()
                TheIgnoreFileLenOption = False
                DoRecursiveSearch = False
                ' With the size filter off, small.jpg is listed; with recursion off, sub/deep.jpg
                ' is not.
                RecursiveSearch(Folder, "*.jpg", Found)
                Assert.Equal({Entry(Upper), Entry(Small)}.OrderBy(Function(Item) Item), Found.Items.Cast(Of String).OrderBy(Function(Item) Item))
            End Sub)
    End Sub

    <Fact>
    Public Sub DupFileSize_ComparesTheSizeWithBothNeighboursAndMyParserTakesThePath()
        Run(Sub()
                Dim Main As CriteriaForm = Program.Forms.CriteriaForm
                ' The entries use the same "size*path" form that RecursiveSearch writes; the
                ' asserts pin the outcome for these positions: 1 and 2 True, 3 False.
                Program.Forms.SearchForm.ListBox1.Items.AddRange({"0*NULL", "z*NULL", "100*/p/a.jpg", "100*/p/b.jpg", "200*/p/c.jpg"})
                Assert.True(Main.DupFileSize(1))
                Assert.True(Main.DupFileSize(2))
                Assert.False(Main.DupFileSize(3))
                Assert.Equal("/p/a.jpg", Main.MyParser("100*/p/a.jpg"))
                ' Without an asterisk, MyParser returns the whole text.
                Assert.Equal("no asterisk", Main.MyParser("no asterisk"))
            End Sub)
    End Sub

    <Fact>
    Public Sub ExcludeWizard_MovesExcludeEntriesOutOfTheListOnlyWhenAsked()
        Run(Sub()
                Dim Main As CriteriaForm = Program.Forms.CriteriaForm
                Main.LocationList.Items.AddRange({"/r", "[EXCLUDE] /r/x", "[EXCLUDE] /r/y", "/short"})
                ' False leaves the list untouched.
                Main.ExcludeWizard(False)
                Assert.Equal(4, Main.LocationList.Items.Count)
                ' Fresh left FolderExcludeArray as Nothing; this gives ExcludeWizard an empty
                ' array.
                ReDim FolderExcludeArray(-1)
                Main.ExcludeWizard(True)
                Assert.Equal({"/r", "/short"}, Main.LocationList.Items.Cast(Of String))
                ' True removes the prefixed entries and stores their bare paths in
                ' FolderExcludeArray, in the reverse of list order.
                Assert.Equal({"/r/y", "/r/x"}, FolderExcludeArray)
            End Sub)
    End Sub

    <Fact>
    Public Sub FindDuplicates_GroupsEqualNeighboursWithTheirColourAndSize()
        Run(Sub()
                Dim Folder As String = NewFolder()
                Program.Forms.SearchForm.Show()
                Dim Sizes As Integer() = {2500, 1000, 3000, 4000, 4000}
                Dim Hashes As String() = {"h1", "h1", "h2", "h3", "h3"}
                For Index As Integer = 0 To 4
                    Dim FilePath As String = Path.Combine(Folder, "f" & Index & ".jpg")
                    File.WriteAllBytes(FilePath, New Byte(Sizes(Index) - 1) {})
                    ' Each WorkList row holds a hash as its text and the file path in Tag. Equal
                    ' hashes sit next to each other: h1 h1, h2, h3 h3.
                    Program.Forms.SearchForm.WorkList.Items.Add(Hashes(Index)).Tag = FilePath
                Next
                FileLenTotal = 0
                Dim Found As Object = False
                Program.Forms.CriteriaForm.FindDuplicates(Found)
                Assert.True(Found)
                Dim Rows As List(Of ListViewItem) = Program.Forms.WorkForm.MyListView.Items.Cast(Of ListViewItem).ToList()
                ' f2's hash h2 has no equal neighbour, so it gets no row. The two pairs become
                ' groups 1 and 2.
                Assert.Equal({"f0.jpg", "f1.jpg", "f3.jpg", "f4.jpg"}, Rows.Select(Function(Row) Row.Text))
                Assert.Equal(Folder & Path.DirectorySeparatorChar, Rows(0).SubItems(1).Text)
                ' A size under 1024 is shown in bytes. Larger sizes are shown in KB, rounded:
                ' 2500/1024 = 2.44 gives "2 KB", and 4000/1024 = 3.91 gives "4 KB".
                Assert.Equal({"2 KB", "1000 B", "4 KB", "4 KB"}, Rows.Select(Function(Row) Row.SubItems(2).Text))
                Assert.Equal({1, 1, 2, 2}, Rows.Select(Function(Row) CInt(Row.Tag)))
                Assert.Equal({Color.LightCoral, Color.LightCoral, Color.LightPink, Color.LightPink}, Rows.Select(Function(Row) Row.BackColor))
                ' FileLenTotal adds up the grouped files only: 2500 + 1000 + 4000 + 4000 = 11500,
                ' with f2's 3000 left out.
                Assert.Equal(11500, FileLenTotal)
            End Sub)
    End Sub
End Class
