Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Public Class CriteriaForm
    ''' <summary>
    ''' Reports whether the entry at LIndex has the same size text as the entry directly above or
    ''' below it. LIndex must be between 1 and Count - 2, because both neighbours are read. The
    ''' "0*NULL" and "z*NULL" entries added in SearchButton_Click keep index 1 and the last real
    ''' index in range. Equal sizes are found only when they sit next to each other in list order.
    ''' </summary>
    Public Function DupFileSize(ByVal LIndex As Integer) As Boolean
        'There are why too many photos in the last search results,
        'So we're just going to check the file size property of the
        'currently selected list item with the photo one above and 
        'one below the selected list item.  If there are photos 
        'with similar file sizes, then lets send to side photo
        'to the photo deeper scanning procedure.

        'We have take everything to the left of the asterisk in the list box.
        Dim CurrentFileSize As String
        CurrentFileSize = ""
        ' Every entry must contain an asterisk. Without one, InStr gives 0 and Strings.Left gets
        ' -1, which throws.
        CurrentFileSize = Strings.Left(SearchForm.ListBox1.Items.Item(LIndex), InStr(SearchForm.ListBox1.Items.Item(LIndex), "*") - 1)

        Dim PreviousFileSize As String
        PreviousFileSize = ""
        PreviousFileSize = Strings.Left(SearchForm.ListBox1.Items.Item(LIndex - 1), InStr(SearchForm.ListBox1.Items.Item(LIndex - 1), "*") - 1)

        Dim NextFileSize As String
        NextFileSize = ""
        NextFileSize = Strings.Left(SearchForm.ListBox1.Items.Item(LIndex + 1), InStr(SearchForm.ListBox1.Items.Item(LIndex + 1), "*") - 1)

        If CurrentFileSize = PreviousFileSize Or CurrentFileSize = NextFileSize Then
            DupFileSize = True
            Exit Function
        End If

        DupFileSize = False
    End Function
    ''' <summary>
    ''' Returns the text after the first asterisk. For "12345*C:\a.jpg", InStr gives 6 and Right
    ''' takes 14 - 6 = 8 characters, giving "C:\a.jpg". With no asterisk the whole entry comes back.
    ''' </summary>
    Public Function MyParser(ByVal ListEntry As String) As String
        Dim AsteriskPosition As Integer
        Dim FilePath As String

        'Get rid of the asterick and text to the left of the asterick:
        AsteriskPosition = InStr(ListEntry, "*")
        FilePath = Strings.Right(ListEntry, Len(ListEntry) - AsteriskPosition)

        Return FilePath

    End Function
    ''' <summary>
    ''' With ParseList True, moves every "[EXCLUDE] ..." entry out of LocationList into
    ''' FolderExcludeArray, so the folder scan only sees search roots. With False, nothing happens.
    ''' </summary>
    Public Sub ExcludeWizard(ByVal ParseList As Boolean)
        'While in Exclude Mode Move Folder to Exclusion List
        Dim ExcludeArrayCount As Integer = 0
        Dim G1 As Integer
        If ParseList = True Then

            ' This walks backwards so that RemoveAt does not shift entries that have not been
            ' visited yet.
            For G1 = LocationList.Items.Count - 1 To 0 Step -1
                ' "[EXCLUDE]" is 9 characters, so shorter entries are skipped before
                ' Strings.Left(…, 9) is compared.
                If Len(LocationList.Items.Item(G1)) > 8 Then
                    If Strings.Left(LocationList.Items.Item(G1), 9) = "[EXCLUDE]" Then
                        ' Filling starts at index 0 on every call and the array only grows, so the
                        ' caller empties it first. Paths end up in reverse list order.
                        ReDim Preserve FolderExcludeArray(ExcludeArrayCount)
                        ' Drops the 10 characters of "[EXCLUDE] ", including the space that
                        ' ExcludeButton_Click adds.
                        FolderExcludeArray(ExcludeArrayCount) = Strings.Right(LocationList.Items.Item(G1), Len(LocationList.Items.Item(G1)) - 10)
                        LocationList.Items.RemoveAt(G1)
                        ExcludeArrayCount = ExcludeArrayCount + 1
                    End If

                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Copies every WorkList item whose hash text equals a neighbour's into WorkForm.MyListView.
    ''' Rows with the same hash share a group number and a background colour. DuplicatesFound is set
    ''' True when at least one row is added.
    ''' </summary>
    Public Sub FindDuplicates(ByRef DuplicatesFound)
        'The purpose of this procedure is to find the duplicate photos
        Dim groupcolor As Color
        groupcolor = Color.White

        Dim GroupCounter As Integer
        GroupCounter = 0
        Dim FilePath As String
        Dim MyLenVal As Long
        Dim i As Integer
        Dim ix As Integer
        Dim NumberOfFiles As Integer
        NumberOfFiles = 0

        'Let's add some work entries (blank and z) to the list for the for loop
        SearchForm.WorkList.Items.Add(" ")
        ' These two extra items give the last real item a following neighbour, so index i + 1
        ' stays in range.
        SearchForm.WorkList.Items.Add("z")

        For i = 1 To SearchForm.WorkList.Items.Count - 2
            ' Matching only looks at the items just before and after. Equal hashes must therefore
            ' be adjacent in WorkList to be grouped.
            If SearchForm.WorkList.Items.Item(i).Text = SearchForm.WorkList.Items.Item(i + 1).Text Or SearchForm.WorkList.Items.Item(i).Text = SearchForm.WorkList.Items.Item(i - 1).Text Then
                ' A hash that differs from the one before starts a new group. The colour steps
                ' through eight values and comes back to White after LightGray, so groups nine
                ' apart share a colour.
                If SearchForm.WorkList.Items.Item(i).Text <> SearchForm.WorkList.Items.Item(i - 1).Text Then
                    'Group color is different than the last
                    Select Case groupcolor
                        Case Color.White
                            groupcolor = Color.LightCoral
                        Case Color.LightCoral
                            groupcolor = Color.LightPink
                        Case Color.LightPink
                            groupcolor = Color.DarkKhaki
                        Case Color.DarkKhaki
                            groupcolor = Color.PaleGoldenrod
                        Case Color.PaleGoldenrod
                            groupcolor = Color.LightSteelBlue
                        Case Color.LightSteelBlue
                            groupcolor = Color.LightBlue
                        Case Color.LightBlue
                            groupcolor = Color.LightGray
                        Case Color.LightGray
                            groupcolor = Color.White
                    End Select
                    GroupCounter = GroupCounter + 1
                End If


                'Get the File Path via the TAG property
                FilePath = CStr(SearchForm.WorkList.Items.Item(i).Tag)

                'Get the File Name first
                ix = InStrRev(FilePath, IO.Path.DirectorySeparatorChar)


                WorkForm.MyListView.Items.Add(Strings.Right(FilePath, (Len(FilePath) - ix)))
                ' Rows are addressed by NumberOfFiles, which starts at 0. MyListView must be empty
                ' when this runs, or subitems land on older rows.
                WorkForm.MyListView.Items(NumberOfFiles).SubItems.Add(Strings.Left(FilePath, ix))

                ' The group number is kept in Tag, separate from the colour, because colours
                ' repeat.
                WorkForm.MyListView.Items(NumberOfFiles).Tag = GroupCounter


                'Let's get the file size for the current file
                MyLenVal = FileLen(FilePath)
                ' This keeps the raw byte count. SearchButton_Click zeroes it before each search
                ' and turns it into KB or MB afterwards.
                FileLenTotal = FileLenTotal + MyLenVal
                ' MyLenVal is a Long, so the quotient is rounded to a whole number before
                ' formatting. For example, 2,500 bytes becomes 2 (round half to even) and shows "2
                ' KB". Exactly 1,000 bytes shows "1000 B".
                If MyLenVal > 1000 Then
                    'Greater than 1 KB
                    MyLenVal = (MyLenVal / 1000)
                    WorkForm.MyListView.Items(NumberOfFiles).SubItems.Add(MyLenVal.ToString("#,###.#") & " KB")
                Else
                    'Less than 1 KB
                    WorkForm.MyListView.Items(NumberOfFiles).SubItems.Add(MyLenVal.ToString & " B")
                End If

                'Add the background color
                WorkForm.MyListView.Items(NumberOfFiles).BackColor = groupcolor


                '---------------------------------------------------------------------------
                DuplicatesFound = True
                NumberOfFiles = NumberOfFiles + 1
            End If
        Next
    End Sub
    'Check to see if Picture Duplicate
    Private Sub ScanPicture(ByVal FileLocation As String, ByRef ReturnInfo As String)
        ' Puts an MD5 of the file's contents, as text, into ReturnInfo. On any failure it shows a
        ' message for that file and returns ":(" instead.
        Dim FileBytes() As Byte
        Dim CryptoProvider As New MD5CryptoServiceProvider
        Dim fs As FileStream = Nothing

        Try
            fs = New FileStream(FileLocation, FileMode.Open, FileAccess.Read)
            Dim HashResults As String
            ' The file's own bytes are hashed, so files that differ only in non-ASCII bytes get
            ' different hashes.
            FileBytes = New BinaryReader(fs).ReadBytes(fs.Length)
            ' The 16 hash bytes are turned into hex text, which sorts between the " " and "z"
            ' entries. That string becomes the WorkList item text that FindDuplicates compares.
            HashResults = BitConverter.ToString(CryptoProvider.ComputeHash(FileBytes))
            fs.Close()
            ReturnInfo = HashResults
            ' Lets pending clicks run between files, so a Cancel press can set CancelSearch.
            Application.DoEvents()
        Catch myerror As Exception
            MsgBox("There was a problem opening the following file:" & vbNewLine & FileLocation _
                    & vbNewLine & myerror.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Could Not Open File")
            ' The caller checks for this marker and leaves the file out of WorkList.
            ReturnInfo = ":("
        Finally
            ' Closes the file on the error path as well.
            If fs IsNot Nothing Then fs.Close()
        End Try

    End Sub


    Private Sub AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click

        Dim i As Integer

        Dim DirFound As Boolean
        Dim oFolderBrowserDialog As New System.Windows.Forms.FolderBrowserDialog
        Dim Docs As String = Nothing
        Dim Item As String
        Dim RetFolder As String
        Dim SubfolderStop As Boolean

        ' These strings must match the FileTypeList items exactly, including the double space in
        ' the audio entry.
        Item = FileTypeList.Text
        Select Case Item
            Case "Picture Files (BMP, GIF, JPG, PNG, TIF)"
                If Directory.Exists(My.Computer.FileSystem.SpecialDirectories.MyPictures) = True Then
                    Docs = My.Computer.FileSystem.SpecialDirectories.MyPictures
                Else
                    Docs = 1
                End If
            Case "Audio Files (AIF, CDA, MP3, MID, WAV, WMA)  --Experimental Feature--"
                If Directory.Exists(My.Computer.FileSystem.SpecialDirectories.MyMusic) = True Then
                    Docs = My.Computer.FileSystem.SpecialDirectories.MyMusic
                Else
                    Docs = 1
                End If
            Case "All Files --Experimental Feature--"
                If Directory.Exists(My.Computer.FileSystem.SpecialDirectories.MyDocuments) = True Then
                    Docs = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                Else
                    Docs = 1
                End If
            Case "Video Files (3GP, AVI, MOV, MP4, MPEG, MPG, VOB) --Experimental Feature--"
                If Directory.Exists(My.Computer.FileSystem.SpecialDirectories.MyPictures) = True Then
                    Docs = My.Computer.FileSystem.SpecialDirectories.MyPictures
                Else
                    Docs = 1
                End If
        End Select

        If InStr(LCase(My.Computer.Info.OSFullName), "windows 7") Then
        End If

        RetFolder = ""

        With oFolderBrowserDialog
            .RootFolder = Environment.SpecialFolder.Desktop
            .SelectedPath = Docs
            ' Changed to "description" property of the instance.
            .Description = "Select a folder to add to the search."

            .ShowNewFolderButton = False

            'This will be the lovely folder dialog box, showing your real folders.

            If .ShowDialog = Windows.Forms.DialogResult.OK Then

                'Return the selected path string to the address bar.
                RetFolder = .SelectedPath

            End If
        End With

        If RetFolder <> "" Then
            'Set the dirFound variable.
            DirFound = False

            For i = 0 To LocationList.Items.Count - 1
                If LocationList.Items.Item(i) = RetFolder Then
                    DirFound = True
                End If
                ' Nesting conflicts are only checked while recursive search is on. One check is
                ' against the folders that hold the selected one, for example "C:\Pics" for
                ' "C:\Pics\2010\May". The other is against the entries inside the selected folder.
                ' Both compare whole folder names, so "C:\Pics" and "C:\Pics2010" do not conflict.
                If DoRecursiveSearch = True Then
                    'Check to see if a parent folder is already in the list
                    If (RetFolder & IO.Path.DirectorySeparatorChar).StartsWith(LocationList.Items.Item(i).TrimEnd(IO.Path.DirectorySeparatorChar) & IO.Path.DirectorySeparatorChar, StringComparison.Ordinal) Then
                        DirFound = True
                        SubfolderStop = True
                    End If

                    'Check to see if a subfolder is already in the list
                    If (LocationList.Items.Item(i) & IO.Path.DirectorySeparatorChar).StartsWith(RetFolder.TrimEnd(IO.Path.DirectorySeparatorChar) & IO.Path.DirectorySeparatorChar, StringComparison.Ordinal) Then
                        DirFound = True
                        SubfolderStop = True

                    End If
                End If
            Next
            ' The message is shown once after the loop, however many entries conflicted.
            If SubfolderStop = True Then
                MsgBox("The search location you selected conflicts with one or more entries in the search list. You can select the Do Not Include Subfolders option if you do not wish to use recursive searching.", MsgBoxStyle.Information, "Oops.")

            End If

            ' An exact repeat of an existing entry is dropped without any message.
            If DirFound = False Then
                LocationList.Items.Add(RetFolder)
                'Enable the search button.
                SearchButton.Enabled = True
            End If
        End If


    End Sub
    Private Sub RemoveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveButton.Click
        LocationList.Items.Remove(LocationList.SelectedItem)
        ' Emptying the list is the only place CheckBox1 is enabled again. Unchecking it fires
        ' CheckBox1_CheckedChanged, which turns recursion back on.
        If LocationList.Items.Count = 0 Then
            'Disable the search button
            SearchButton.Enabled = False
            CheckBox1.Enabled = True
            CheckBox1.Checked = False
        End If
    End Sub
    Private Sub SearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        Dim i As Integer
        Dim DuplicatesFound As Boolean
        Dim CurrentFile As String
        Dim CurrentHash As String
        Dim TimeStart As DateTime
        Dim TimeDiff As TimeSpan
        Dim G1 As Integer

        'We're about to start the search, so we need to set the cancel 
        'search variable to false.  It can't be true yet.
        CancelSearch = False

        'Set the file type(s) for this search
        FileTypesBeingSearched = FileTypeList.Text

        'If the user happens to clear out the contents of the max file length
        'textbox, let's force it to zero. 
        If Trim(FileLenMax.Text) = "" Then
            ' TheMaxFileLen comes from Val, which reads leading digits only. For example, "12ab"
            ' gives 12 and an empty box gives 0.
            FileLenMax.Text = "0"
        End If

        'Set the ignore file len option
        If IgnoreFileSize.Checked = True Then
            TheIgnoreFileLenOption = True
        Else
            TheIgnoreFileLenOption = False
        End If

        'Get the max file size in bytes
        TheMaxFileLen = Val(FileLenMax.Text)

        'Let's zero out the FileLenTotal variable
        FileLenTotal = 0

        WorkForm.scannedLoc.Items.Clear()
        ' This makes an empty array rather than Nothing, so the Is Nothing checks below pass and
        ' their loops run zero times.
        ReDim FolderExcludeArray(-1)


        SearchForm.ListBox1.Items.Clear()

        'We need to give it a couple of starting entries
        'When we initailly dim them, we're putting them in the list away
        'from the list search number so they will appear in alphabetical, 
        'non-numeric order in the search listbox.
        SearchForm.ListBox1.Items.Add("0*NULL")
        ' These two entries surround the real ones so DupFileSize can always read both neighbours.
        ' Every count below subtracts 2 for them.
        SearchForm.ListBox1.Items.Add("z*NULL")

        'Let's empty this list.
        SearchForm.WorkList.Items.Clear()


        'Change the main form's text with the Statusbar, and this button
        'as well.
        SearchForm.StatusLabel.Text = "Scanning folders..."
        SearchForm.Text = "Search In Progress..."

        'Change the text in the button to help speed along the search 
        'process.  Perhaps this button can be used for the refine option
        'after the search is complete.
        SearchForm.ProgressButton.Text = "Cancel"
        SearchForm.ProgressButton.Enabled = True

        SearchForm.ScanSpeed.Text = ""
        SearchForm.TimeR.Text = ""
        CancelSearch = False

        'Show the searchform
        SearchForm.Show()

        SearchForm.lblScanLocation.Text = ""
        SearchForm.lblScanLocation.Visible = True


        Application.DoEvents()

        i = 0
        Me.Hide()
        ' From here on, every return path except a completed search with results puts the excluded
        ' folders back into LocationList.
        ExcludeWizard(True)


        For i = 0 To (LocationList.Items.Count - 1)
            Select Case FileTypeList.Text
                Case "Picture Files (BMP, GIF, JPG, PNG, TIF)"
                    SearchForm.myProgress.Value = 0
                    SearchForm.myProgress.Minimum = 0
                    SearchForm.myProgress.Maximum = 6
                    RecursiveSearch(LocationList.Items.Item(i), "*.jpg", SearchForm.ListBox1)
                    SearchForm.lblScanLocation.Visible = False

                    SearchForm.StatusLabel.Text = "Gathering photos..."
                    SearchForm.myProgress.Visible = True
                    SearchForm.myProgress.Value = 1
                    SearchForm.myProgress.Refresh()

                    'Look up the selected location for ".jpeg" file extensions.
                    If CancelSearch = True Then
                        ' Exit For leaves CancelSearch True. If files were found, the first pass
                        ' of the hashing loop sees it, restores the form and returns.
                        Exit For
                    End If
                    RecursiveSearch(LocationList.Items.Item(i), "*.jpeg", SearchForm.ListBox1)
                    SearchForm.myProgress.Value = 2
                    SearchForm.myProgress.Refresh()
                    'Look up the selected location for ".gif" file extensions.
                    If CancelSearch = True Then
                        Exit For
                    End If
                    RecursiveSearch(LocationList.Items.Item(i), "*.gif", SearchForm.ListBox1)
                    SearchForm.myProgress.Value = 3
                    SearchForm.myProgress.Refresh()
                    'Look up the selected location for ".bmp" file extensions.
                    If CancelSearch = True Then
                        Exit For
                    End If
                    RecursiveSearch(LocationList.Items.Item(i), "*.bmp", SearchForm.ListBox1)
                    SearchForm.myProgress.Value = 4
                    SearchForm.myProgress.Refresh()
                    'Look up the selected location for ".tif" file extensions.
                    If CancelSearch = True Then
                        Exit For
                    End If
                    RecursiveSearch(LocationList.Items.Item(i), "*.tif", SearchForm.ListBox1)
                    SearchForm.myProgress.Value = 5
                    SearchForm.myProgress.Refresh()
                    'Look up the selected location for ".png" file extensions.
                    If CancelSearch = True Then
                        Exit For
                    End If
                    RecursiveSearch(LocationList.Items.Item(i), "*.png", SearchForm.ListBox1)
                    SearchForm.myProgress.Value = 6

                    '------------------------------------------------------------
                    '------------------------------------------------------------

                Case "Audio Files (AIF, CDA, MP3, MID, WAV, WMA)  --Experimental Feature--"
                    'AIF, CDA, MP3, MID, WAV, WMA
                    SearchForm.myProgress.Value = 0
                    SearchForm.myProgress.Minimum = 0
                    SearchForm.myProgress.Maximum = 6
                    RecursiveSearch(LocationList.Items.Item(i), "*.aif", SearchForm.ListBox1)
                    SearchForm.lblScanLocation.Visible = False

                    SearchForm.StatusLabel.Text = "Gathering audio files..."
                    SearchForm.myProgress.Visible = True
                    SearchForm.myProgress.Value = 1
                    SearchForm.myProgress.Refresh()


                    If CancelSearch = True Then
                        Exit For
                    End If
                    RecursiveSearch(LocationList.Items.Item(i), "*.cda", SearchForm.ListBox1)
                    SearchForm.myProgress.Value = 2
                    SearchForm.myProgress.Refresh()

                    If CancelSearch = True Then
                        Exit For
                    End If
                    RecursiveSearch(LocationList.Items.Item(i), "*.mp3", SearchForm.ListBox1)
                    SearchForm.myProgress.Value = 3
                    SearchForm.myProgress.Refresh()
                    If CancelSearch = True Then
                        Exit For
                    End If
                    RecursiveSearch(LocationList.Items.Item(i), "*.mid", SearchForm.ListBox1)
                    SearchForm.myProgress.Value = 4
                    SearchForm.myProgress.Refresh()
                    If CancelSearch = True Then
                        Exit For
                    End If
                    RecursiveSearch(LocationList.Items.Item(i), "*.wav", SearchForm.ListBox1)
                    SearchForm.myProgress.Value = 5
                    SearchForm.myProgress.Refresh()
                    If CancelSearch = True Then
                        Exit For
                    End If
                    RecursiveSearch(LocationList.Items.Item(i), "*.wma", SearchForm.ListBox1)
                    SearchForm.myProgress.Value = 6
                Case "All Files --Experimental Feature--"
                    'Not ready for prime-time
                Case "Video Files (3GP, AVI, MOV, MP4, MPEG, MPG, VOB) --Experimental Feature--"
                    '3GP, AVI, MOV, MP4, MPEG, MPG, VOB
                    SearchForm.myProgress.Value = 0
                    SearchForm.myProgress.Minimum = 0
                    SearchForm.myProgress.Maximum = 7
                    RecursiveSearch(LocationList.Items.Item(i), "*.3gp", SearchForm.ListBox1)
                    SearchForm.lblScanLocation.Visible = False

                    SearchForm.StatusLabel.Text = "Gathering video files..."
                    SearchForm.myProgress.Visible = True
                    SearchForm.myProgress.Value = 1
                    SearchForm.myProgress.Refresh()

                    If CancelSearch = True Then
                        Exit For
                    End If
                    RecursiveSearch(LocationList.Items.Item(i), "*.avi", SearchForm.ListBox1)
                    SearchForm.myProgress.Value = 2
                    SearchForm.myProgress.Refresh()
                    If CancelSearch = True Then
                        Exit For
                    End If
                    RecursiveSearch(LocationList.Items.Item(i), "*.mov", SearchForm.ListBox1)
                    SearchForm.myProgress.Value = 3
                    SearchForm.myProgress.Refresh()
                    If CancelSearch = True Then
                        Exit For
                    End If
                    RecursiveSearch(LocationList.Items.Item(i), "*.mp4", SearchForm.ListBox1)
                    SearchForm.myProgress.Value = 4
                    SearchForm.myProgress.Refresh()
                    If CancelSearch = True Then
                        Exit For
                    End If
                    RecursiveSearch(LocationList.Items.Item(i), "*.mpeg", SearchForm.ListBox1)
                    SearchForm.myProgress.Value = 5
                    SearchForm.myProgress.Refresh()
                    If CancelSearch = True Then
                        Exit For
                    End If
                    RecursiveSearch(LocationList.Items.Item(i), "*.mpg", SearchForm.ListBox1)
                    SearchForm.myProgress.Value = 6
                    SearchForm.myProgress.Refresh()
                    If CancelSearch = True Then
                        Exit For
                    End If
                    RecursiveSearch(LocationList.Items.Item(i), "*.vob", SearchForm.ListBox1)
                    SearchForm.myProgress.Value = 7
            End Select

            SearchForm.myProgress.Refresh()
            If CancelSearch = True Then
                Exit For
            End If

        Next
        'Ok search is completed here...
        'Wait a brief time to show the message about the time statement
        Threading.Thread.Sleep(900)

        'Reset the progress bar
        SearchForm.myProgress.Value = 0

        'Find any duplicate files for each file size entry.
        If SearchForm.ListBox1.Items.Count > 2 Then
            ' Count - 2 leaves out the two "NULL" entries.
            SearchForm.StatusLabel.Text = "Found" & Str(SearchForm.ListBox1.Items.Count - 2) & " files. Scanning for duplicates..."
            SearchForm.myProgress.Visible = True
            SearchForm.myProgress.Minimum = 0
            SearchForm.myProgress.Maximum = SearchForm.ListBox1.Items.Count - 2
            SearchForm.myProgress.Value = 0


            ' The range 1 to Count - 2 skips the two "NULL" entries at each end, which also keeps
            ' DupFileSize in range.
            For i = 1 To SearchForm.ListBox1.Items.Count - 2

                If CancelSearch = True Then
                    ' CancelSearch is reset here so the next search does not start cancelled.
                    CancelSearch = False

                    Me.TopMost = True
                    Me.Show()
                    SearchForm.TopMost = False

                    SearchForm.Hide()
                    SearchForm.Close()

                    ' The excluded folders are put back in LocationList in the "[EXCLUDE] " form
                    ' that ExcludeWizard expects.
                    If FolderExcludeArray Is Nothing = False Then


                        For G1 = 0 To FolderExcludeArray.Count - 1

                            LocationList.Items.Add("[EXCLUDE] " & FolderExcludeArray(G1))

                        Next
                    End If
                    Exit Sub
                End If

                'Take the text to the right of the asterisk in the listbox item
                CurrentFile = MyParser(SearchForm.ListBox1.Items.Item(i))
                CurrentHash = ""
                TimeStart = Date.Now
                SearchForm.TimeR.Text = "Scanning file: " & Str(i) & " of" & Str(SearchForm.ListBox1.Items.Count - 2) & "."
                'Jump to next item in list if the file size(just 1) does not exist
                'in another item


                If DupFileSize(i) = True Then
                    ' Only files whose size text matches a neighbour's are hashed. All other files
                    ' are skipped without being opened.
                    ScanPicture(CurrentFile, CurrentHash)
                    'Add the file location to the listbox = CurrentHash
                    'The actual file path is available as the TAG property for the item. 
                    If CurrentHash <> ":(" Then 'Good no error
                        ' The item text is the hash, which FindDuplicates compares, and Tag is the
                        ' path it reads back.
                        SearchForm.WorkList.Items.Add(CurrentHash).Tag = CurrentFile
                    End If

                End If
                TimeDiff = (Date.Now - TimeStart)

                ' The whole span in milliseconds, so a scan of 1.25 s shows 1250.
                SearchForm.ScanSpeed.Text = "Current file scan time: " & Str(Fix(TimeDiff.TotalMilliseconds)) & " milliseconds."

                SearchForm.myProgress.Value = i
                SearchForm.myProgress.Refresh()
            Next

        Else
            MsgBox("No duplicate photos found", MsgBoxStyle.Information, "No Duplicates")
            If FolderExcludeArray Is Nothing = False Then

                For G1 = 0 To FolderExcludeArray.Count - 1
                    LocationList.Items.Add("[EXCLUDE] " & FolderExcludeArray(G1))
                Next
            End If

            Me.Show()
            SearchForm.Hide()
            SearchForm.Close()
            Exit Sub
        End If

        SearchForm.WorkList.Refresh()

        SearchForm.StatusLabel.Text = "Generating a list of duplicate photos..."
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        DuplicatesFound = False
        ' DuplicatesFound is passed by reference and comes back True only if FindDuplicates added a
        ' row.
        FindDuplicates(DuplicatesFound)
        Application.DoEvents()
        Me.Refresh()

        '---------------------------------------------------------------------------------------
        'Put the found duplicate photos in the results listview.

        WorkForm.MyListView.Refresh()
        ' After a full hashing pass Value equals Maximum, because both are Count - 2.
        If SearchForm.myProgress.Value = SearchForm.myProgress.Maximum Then
            If DuplicatesFound = True Then
                SearchForm.ScanSpeed.Text = ""
                SearchForm.TimeR.Text = ""
                SearchForm.StatusLabel.Text = "Click on the button to view results."
                SearchForm.Text = "Done. Click on the button to view results."
                SearchForm.TimeR.Text = ""
                SearchForm.ProgressButton.Text = "Results..."
                'Display the results of the search
                On Error Resume Next

                ' This uses decimal units. For example, 3,000,000 bytes becomes 3 and shows "3 MB
                ' total".
                If FileLenTotal > 1000000 Then
                    FileLenTotal = (FileLenTotal / 1000000)
                    WorkForm.lblResults.Text = Str(WorkForm.MyListView.Items.Count) & " duplicate files found (" & FileLenTotal.ToString("##,###,###.#") & " MB total)."
                Else
                    'File size is less than a 1 MB
                    FileLenTotal = (FileLenTotal / 1000)
                    WorkForm.lblResults.Text = Str(WorkForm.MyListView.Items.Count) & " duplicate files found (" & FileLenTotal.ToString("##,###,###.#") & " KB total)."
                End If
                On Error GoTo 0

                If DoRecursiveSearch = True Then
                    WorkForm.lblRecSearch.Text = "Recursive search was ON."
                Else
                    WorkForm.lblRecSearch.Text = "Recursive search was OFF."
                End If

                If FolderExcludeArray Is Nothing = False Then

                    For G1 = 0 To FolderExcludeArray.Count - 1
                        WorkForm.scannedLoc.Items.Add("[Excluded] " & FolderExcludeArray(G1))
                    Next
                End If

                IsUgraded = My.Settings.UpgradedUser
                If IsUgraded = True Then
                    WorkForm.UpgradeButton.Visible = False
                End If

                If My.Settings.ShowTips = False Then
                    WorkForm.CheckBox1.Checked = False
                    WorkForm.MyToolTip.Active = False
                Else
                    WorkForm.CheckBox1.Checked = True
                    WorkForm.MyToolTip.Active = True
                End If


            Else

                'Also Place Exluded Folders Back In LocationList
                If FolderExcludeArray Is Nothing = False Then

                    For G1 = 0 To FolderExcludeArray.Count - 1

                        LocationList.Items.Add("[EXCLUDE] " & FolderExcludeArray(G1))

                    Next
                End If

                MsgBox("No duplicate photos found", MsgBoxStyle.Information, "No Duplicates")
                Me.Show()
                SearchForm.Hide()
                SearchForm.Close()
            End If
            '---------------------------------------------------------------------------------------
        End If


    End Sub

    ''' <summary>
    ''' End stops the whole program at once. Settings are already saved, because FormClosing runs
    ''' before FormClosed.
    ''' </summary>
    Private Sub CriteriaForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        End
    End Sub

    ''' <summary>
    ''' This saves the criteria to My.Settings, which CriteriaForm_Load reads back on the next
    ''' start.
    ''' </summary>
    Private Sub CriteriaForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim i As Integer

        'Need to save the settings here.
        If RememberSettings.Checked = True Then

            My.Settings.SFileTypeList = FileTypeList.Text
            My.Settings.SSettings = True
            If IgnoreFileSize.Checked = True Then
                My.Settings.SSize = True
            Else
                My.Settings.SSize = False
            End If
            My.Settings.SSizeVal = FileLenMax.Text


            ' The value is stored inverted, because CheckBox1 checked means do not search
            ' subfolders.
            If CheckBox1.Checked = True Then
                My.Settings.SRecursive = False
            Else
                My.Settings.SRecursive = True
            End If

            ' "[EXCLUDE] " entries are saved along with the search roots. Load keeps them even
            ' though they are not existing directories.
            If LocationList.Items.Count <> 0 Then
                My.Settings.SLocations.Clear()
                For i = 0 To LocationList.Items.Count - 1
                    My.Settings.SLocations.Add(LocationList.Items.Item(i))
                Next
            Else
                My.Settings.SLocations.Clear()
            End If
        Else
            ' Other saved values are left as they were. Load ignores them while SSettings is
            ' False, except SSizeVal and SSize.
            My.Settings.SSettings = False
        End If


        My.Settings.Save()

    End Sub
    Private Sub CriteriaForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim Z1 As Integer
        ' Recursion is on unless the saved setting checks CheckBox1 below.
        DoRecursiveSearch = True


        If My.Settings.SSettings = True Then
            'Load info that is currently in the user settings file
            FileTypeList.Text = My.Settings.SFileTypeList
            If My.Settings.SRecursive = False Then
                ' This fires CheckBox1_CheckedChanged, which turns recursion off and disables the
                ' box.
                CheckBox1.Checked = True
            End If
            If My.Settings.SLocations Is Nothing = False AndAlso My.Settings.SLocations.Count <> 0 Then

                For Z1 = 0 To My.Settings.SLocations.Count - 1

                    ' A saved entry is kept if it is an existing directory or starts with
                    ' "[EXCLUDE]". A missing entry of 9 or more characters shows a message, once
                    ' per entry. A missing entry shorter than that is dropped silently.
                    If My.Computer.FileSystem.DirectoryExists(My.Settings.SLocations.Item(Z1)) = True Then
                        LocationList.Items.Add(My.Settings.SLocations.Item(Z1))
                    Else

                        If Len(My.Settings.SLocations.Item(Z1)) > 8 Then
                            If Strings.Left(My.Settings.SLocations.Item(Z1), 9) = "[EXCLUDE]" Then
                                LocationList.Items.Add(My.Settings.SLocations.Item(Z1))
                            Else
                                MsgBox("One or more saved search locations could not be found and will be removed from the list.", MsgBoxStyle.Information, "Duplicate Photo Finder")
                            End If

                        End If

                    End If
                Next
                SearchButton.Enabled = True
            End If
        Else
            RememberSettings.Checked = False
        End If

        If My.Settings.UpgradedUser = False Then
            AboutButton.Text = "Upgrade"
            Me.Text = "Duplicate Photo Finder (Freeware Mode)"

        Else
            IgnoreFileSize.Enabled = True
            FileLenMax.Enabled = True
            FileTypeList.Enabled = True


        End If

        ' The size options are restored whether or not SSettings is True.
        FileLenMax.Text = My.Settings.SSizeVal
        If My.Settings.SSize = True Then
            'Ignore file sizes
            IgnoreFileSize.Checked = True
        Else
            IgnoreFileSize.Checked = False
        End If


    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Entries added with recursion off skipped the nesting check in AddButton_Click. The box
        ' stays disabled until RemoveButton_Click empties the list.
        If CheckBox1.Checked = True Then
            DoRecursiveSearch = False
            CheckBox1.Enabled = False
            checkboxInfo.Visible = True

        Else
            DoRecursiveSearch = True
            checkboxInfo.Visible = False

        End If
    End Sub


    Private Sub LocationList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LocationList.Click

    End Sub

    Private Sub LocationList_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles LocationList.DrawItem



    End Sub


    Private Sub LocationList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LocationList.SelectedIndexChanged

    End Sub


    Private Sub AboutButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutButton.Click
        Me.TopMost = False

        If My.Settings.UpgradedUser = True Then
            AboutForm.MyTimer.Enabled = False
            AboutForm.Button1.Visible = True
            AboutForm.ShowDialog()

        Else
            UpgradeForm.ShowDialog()
            If IsUgraded = True Then
                Me.Text = "Duplicate Photo Finder"
                AboutButton.Text = "About"

            End If

        End If
    End Sub
    Private Sub ExcludeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcludeButton.Click
        Dim i As Integer

        Dim DirFound As Boolean
        Dim oFolderBrowserDialog As New System.Windows.Forms.FolderBrowserDialog
        Dim Docs As String
        If Directory.Exists(My.Computer.FileSystem.SpecialDirectories.MyPictures) = True Then
            Docs = My.Computer.FileSystem.SpecialDirectories.MyPictures
        Else
            Docs = 1
        End If
        Dim RetFolder As String

        RetFolder = ""
        With oFolderBrowserDialog
            .RootFolder = Environment.SpecialFolder.Desktop
            .SelectedPath = Docs
            ' Changed to "description" property of the instance.
            .Description = "Select a folder to be excluded from the search."

            .ShowNewFolderButton = False

            'This will be the lovely folder dialog box, showing your real folders.

            If .ShowDialog = Windows.Forms.DialogResult.OK Then

                'Return the selected path string to the address bar.
                RetFolder = .SelectedPath

            End If
        End With

        If RetFolder <> "" Then
            'Set the dirFound variable.
            DirFound = False

            For i = 0 To LocationList.Items.Count - 1
                ' Two cases block the exclusion: the folder is already excluded, or it is already
                ' a search root. A message is shown for each matching entry.
                If LocationList.Items.Item(i) = "[EXCLUDE] " & RetFolder Then
                    MsgBox("The folder you selected is already being excluded from the search.", MsgBoxStyle.Information, "Exclude Folder")
                    DirFound = True
                End If
                If LocationList.Items.Item(i) = RetFolder Then
                    MsgBox("This folder cannot be excluded because it's been added to the search list.", MsgBoxStyle.Information, "Exclude Folder")
                    DirFound = True
                End If
            Next

            If DirFound = False Then
                LocationList.Items.Add("[EXCLUDE] " & RetFolder)
                'Enable the search button.
                SearchButton.Enabled = True
            End If
        End If


    End Sub


    Private Sub FileLenMax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FileLenMax.KeyPress
        Select Case e.KeyChar
            ' Keys.D0 to Keys.D9 are the codes of '0' to '9'. Every other key except Backspace is
            ' replaced with Chr(0) and ignored. Pasted text does not pass through here.
            Case ChrW(Keys.D0) To ChrW(Keys.D9)
            Case ChrW(Keys.Back)
            Case Else
                e.KeyChar = Chr(0)
        End Select
    End Sub


    Private Sub FileLenMax_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileLenMax.TextChanged

    End Sub

    Private Sub FileTypeList_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FileTypeList.KeyPress
        ' Typing is blocked so Text can only become one of the listed items, which the Select Case
        ' blocks match by exact string.
        e.KeyChar = Chr(0)
    End Sub

    Private Sub FileTypeList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileTypeList.SelectedIndexChanged

    End Sub

End Class
