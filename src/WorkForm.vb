' A form that lists found files and shows a preview and details for one row at a time. Clicking a
' row, or pressing Enter on it, fills the detail boxes according to FileTypesBeingSearched. It
' also records shared state that the single-file buttons read later: pBox.Tag holds the row index,
' FileLocationText holds the folder with a trailing separator, FileLocationText.Tag holds the
' current file name and FileNameText.Tag holds the extension. A row must therefore be shown before
' Delete, Move or Rename acts on it. The bulk Delete and Move buttons work on the checked rows
' instead, and closing the form returns to CriteriaForm.
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Text

Public Class WorkForm
    ''' <summary>
    ''' Fills the photo detail boxes for one file and records which row and name they describe. It
    ''' reads pBox.Image for the pixel size, so callers set pBox.ImageLocation first; both callers
    ''' do this on the line before. It leaves the Rename button disabled until the name box is typed
    ''' in.
    ''' </summary>
    Private Sub GetPhotoInfo(ByVal ImagePath As String, _
            ByVal PhotoName As String, _
            ByVal PhotoFolder As String)

        ' The Bitmap is opened from the path separately from the preview, only to read its
        ' property items, and is disposed at the end of the method.
        Dim photo As New System.Drawing.Bitmap(ImagePath)

        ' Get the collection of EXIF property items.
        Dim properties As System.Drawing.Imaging.PropertyItem() = photo.PropertyItems

        ' Use the ASCIIEncoding class.
        Dim asc As New ASCIIEncoding()
        ' Both boxes are cleared first so a file with neither tag does not keep the previous
        ' file's values and falls through to the placeholder text below.
        Me.DescriptionText.Text = ""
        Me.ExposureDateText.Text = ""

        ' List the properties.
        For j As Integer = 0 To properties.Count - 1
            ' Look for "PropertyTagImageDescription" (10e).
            If (properties(j).Id.ToString("x") = "10e") Then
                ' Ids are compared as lowercase hexadecimal text. For example, an Id of 270
                ' formats as "10e" and an Id of 306 formats as "132". If a tag appears more than
                ' once, the last one wins.
                Me.DescriptionText.Text = asc.GetString(properties(j).Value)
            End If
            ' Look for "PropertyTagDateTime" (132).
            If (properties(j).Id.ToString("x") = "132") Then
                Me.ExposureDateText.Text = asc.GetString(properties(j).Value)
            End If

        Next
        ' This row index is what the Delete, Move and Rename buttons use to find the list row to
        ' update or remove.
        pBox.Tag = Me.MyListView.FocusedItem.Index
        Me.FileLocationText.Text = PhotoFolder
        ' The Tag keeps the name the file has on disk, so Rename can still find the file after the
        ' user edits the name box.
        Me.FileLocationText.Tag = PhotoName
        Me.FileNameText.Text = PhotoName
        If Trim(Me.ExposureDateText.Text) = "" Then
            Me.ExposureDateText.Text = "(No Timestamp)"
        End If
        If Trim(Me.DescriptionText.Text) = "" Then
            Me.DescriptionText.Text = "(No Description)"
        End If
        ' The extension with its dot, for example ".jpg" from "beach.jpg" or ".jpeg" from
        ' "beach.jpeg". Rename checks the new name against this.
        Me.FileNameText.Tag = IO.Path.GetExtension(Me.FileNameText.Text)
        ' Str puts a leading space before a positive number. A 1024 by 768 preview therefore gives
        ' " 1024 x 768 pixels".
        Me.ImageSizeText.Text = Str(pBox.Image.Width) + " x" _
            + Str(pBox.Image.Height) + " pixels"

        photo.Dispose()
        ImageRenameButton.Enabled = False
    End Sub
    ''' <summary>
    ''' Fills the Audio Track Details boxes labelled Artist, Song and Album from the file's tag.
    ''' </summary>
    Private Sub GetIDTag(ByVal AudioPath As String)
        ' The Using block closes the tag reader even if reading a field fails. The title is
        ' written to the box that the audio view labels "Song:".
        Using AudioFile As TagLib.File = TagLib.File.Create(AudioPath)
            Me.DescriptionText.Text = AudioFile.Tag.FirstPerformer
            Me.ImageSizeText.Text = AudioFile.Tag.Title
            Me.ExposureDateText.Text = AudioFile.Tag.Album
        End Using
    End Sub
    Public Property HideSelection As Boolean
    ''' <summary>
    ''' Deletes every checked row's file, clears the detail panel and removes the checked rows from
    ''' the list. The folder and name columns are joined to form each path.
    ''' </summary>
    Private Sub RemoveCheckedFiles(ByVal UserSelection As Integer)
        ' Playback is stopped and the player hidden before any deletion, so the player does not
        ' hold a file that is about to be removed.
        If AxWindowsMediaPlayer1.Visible = True Then
            AxWindowsMediaPlayer1.Ctlcontrols.stop()
            AxWindowsMediaPlayer1.Visible = False
        End If
        ' RemStatus stays visible for the whole loop and shows the path being processed.
        RemStatus.Show()
        For i As Integer = 0 To MyListView.Items.Count - 1
            If MyListView.Items(i).Checked = True Then
                ' Yes sends the files to the Recycle Bin. Any other value deletes them
                ' permanently, so callers must pass only Yes or No.
                If UserSelection = MsgBoxResult.Yes Then
                    RemStatus.StatusLabel.Text = MyListView.Items(i).SubItems(1).Text + MyListView.Items(i).Text
                    If My.Computer.FileSystem.FileExists(MyListView.Items(i).SubItems(1).Text + MyListView.Items(i).Text) = True Then
                        My.Computer.FileSystem.DeleteFile( _
                            MyListView.Items(i).SubItems(1).Text + MyListView.Items(i).Text, _
                            Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, _
                            Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
                    Else
                        ' A missing file only gets a notice. Its row is still checked, so the
                        ' removal loop below still drops it from the list.
                        MsgBox("Could not locate this image file:" + Chr(13) + MyListView.Items(i).SubItems(1).Text + MyListView.Items(i).Text, MsgBoxStyle.Information, "Delete Image File")
                    End If
                Else
                    RemStatus.StatusLabel.Text = MyListView.Items(i).SubItems(1).Text + MyListView.Items(i).Text
                    If My.Computer.FileSystem.FileExists(MyListView.Items(i).SubItems(1).Text + MyListView.Items(i).Text) = True Then
                        My.Computer.FileSystem.DeleteFile( _
                            MyListView.Items(i).SubItems(1).Text + MyListView.Items(i).Text, _
                            Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, _
                            Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                    Else
                        MsgBox("Could not locate this image file:" + Chr(13) + MyListView.Items(i).SubItems(1).Text + MyListView.Items(i).Text, MsgBoxStyle.Information, "Delete Image File")
                    End If
                End If
            End If
        Next
        ' The panel is cleared unconditionally, because the row it showed may have been deleted.
        ' Clearing ImageLocation also means the next click on any row loads it again.
        Me.pBox.ImageLocation = Nothing
        Me.pBox.Image = Nothing
        Me.pBox.Tag = Nothing
        Me.FileNameText.Text = Nothing
        Me.FileLocationText.Text = Nothing
        Me.DescriptionText.Text = Nothing
        Me.ImageSizeText.Text = Nothing
        Me.ExposureDateText.Text = Nothing
        Me.ArtPic.Image = Nothing

        ' Rows are removed only after all deletions, so the index-based loop above never sees the
        ' list shrink.
        For Each MyItem As ListViewItem In MyListView.Items
            If MyItem.Checked = True Then
                MyItem.Remove()
            End If
        Next
        RemStatus.Close()
    End Sub

    ''' <summary>
    ''' Shows the selected row in the detail panel. The layout and boxes used depend on the search
    ''' type. The associated icon is refreshed afterwards in every case.
    ''' </summary>
    Private Sub MyListView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyListView.Click
        ' Any error skips only the failing statement and the handler carries on. Examples are a
        ' click with no selection or a file that cannot be opened.
        On Error Resume Next
        Dim dFileTime As Date
        Dim FileIcon As System.Drawing.Icon
        Dim OldIcon As Image
        ' Each path is the folder in SubItems(1) plus the name in Text, so folders are kept with a
        ' trailing separator. Clicking the row already shown does not load it again.
        If Me.pBox.ImageLocation <> Me.MyListView.SelectedItems(0).SubItems(1).Text + Me.MyListView.SelectedItems(0).Text Then
            Select Case FileTypesBeingSearched
                Case "Picture Files (BMP, GIF, JPG, PNG, TIF)"

                    ' The picture view reuses the same three boxes as the audio and video views,
                    ' so their captions are reset each time.
                    Me.Label3.Text = "Description:"
                    Me.Label4.Text = "File Size:"
                    Me.Label5.Text = "Exposure Timestamp:"
                    Me.TabDetails.Text = "Photo Details"
                    AxWindowsMediaPlayer1.Visible = False
                    LabelOpening.Visible = True
                    ' Parenting the label to pBox lets its transparent background show the picture
                    ' box beneath it.
                    LabelOpening.Parent = pBox
                    LabelOpening.BackColor = Color.Transparent
                    LabelOpening.ForeColor = System.Drawing.Color.Red
                    ' DoEvents lets the red "opening" label paint before the picture is loaded.
                    Application.DoEvents()

                    ' The preview is loaded here, before GetPhotoInfo, because GetPhotoInfo reads
                    ' its width and height.
                    Me.pBox.ImageLocation = Me.MyListView.SelectedItems(0).SubItems(1).Text + Me.MyListView.SelectedItems(0).Text
                    GetPhotoInfo(Me.MyListView.SelectedItems(0).SubItems(1).Text + _
                        Me.MyListView.SelectedItems(0).Text, _
                        Me.MyListView.SelectedItems(0).Text, Me.MyListView.SelectedItems(0).SubItems(1).Text)
                    LabelOpening.Visible = False
                ' For audio, the player is pointed at the file and Artist, Song and Album come
                ' from the file's tag.
                Case "Audio Files (AIF, CDA, MP3, MID, WAV, WMA)  --Experimental Feature--"
                    Me.TabDetails.Text = "Audio Track Details"
                    pBox.Tag = Me.MyListView.FocusedItem.Index
                    Me.FileLocationText.Text = Me.MyListView.SelectedItems(0).SubItems(1).Text
                    Me.FileLocationText.Tag = Me.MyListView.SelectedItems(0).Text
                    Me.FileNameText.Text = Me.MyListView.SelectedItems(0).Text
                    Me.Label3.Text = "Artist:"
                    Me.Label4.Text = "Song:"
                    Me.Label5.Text = "Album:"
                    GetIDTag(Me.FileLocationText.Text + Me.FileNameText.Text)
                    Me.AxWindowsMediaPlayer1.URL = (Me.FileLocationText.Text + Me.FileNameText.Text)
                    Me.AxWindowsMediaPlayer1.Visible = True
                    Me.FileNameText.Tag = IO.Path.GetExtension(Me.FileNameText.Text)
                    ImageRenameButton.Enabled = False
                    ' ImageLocation is set to the file's path so the check at the top of this
                    ' handler treats this row as already shown.
                    Me.pBox.ImageLocation = Me.MyListView.SelectedItems(0).SubItems(1).Text + Me.MyListView.SelectedItems(0).Text

                ' For video, the three boxes hold the creation and last-write times. The third
                ' caption is blanked.
                Case "Video Files (3GP, AVI, MOV, MP4, MPEG, MPG, VOB) --Experimental Feature--"
                    Me.TabDetails.Text = "Video File Details"
                    pBox.Tag = Me.MyListView.FocusedItem.Index
                    Me.FileLocationText.Text = Me.MyListView.SelectedItems(0).SubItems(1).Text
                    Me.FileLocationText.Tag = Me.MyListView.SelectedItems(0).Text
                    Me.FileNameText.Text = Me.MyListView.SelectedItems(0).Text
                    Me.Label3.Text = "Created:"
                    dFileTime = File.GetCreationTime(Me.MyListView.SelectedItems(0).SubItems(1).Text + Me.MyListView.SelectedItems(0).Text)
                    ' The Date is converted to text in the current culture's date and time format.
                    Me.DescriptionText.Text = dFileTime
                    Me.Label4.Text = "Modified:"
                    dFileTime = File.GetLastWriteTime(Me.MyListView.SelectedItems(0).SubItems(1).Text + Me.MyListView.SelectedItems(0).Text)
                    Me.ImageSizeText.Text = dFileTime
                    Me.Label5.Text = ""
                    Me.AxWindowsMediaPlayer1.URL = (Me.FileLocationText.Text + Me.FileNameText.Text)
                    Me.AxWindowsMediaPlayer1.Visible = True
                    Me.FileNameText.Tag = IO.Path.GetExtension(Me.FileNameText.Text)
                    ImageRenameButton.Enabled = False
                    Me.pBox.ImageLocation = Me.MyListView.SelectedItems(0).SubItems(1).Text + Me.MyListView.SelectedItems(0).Text
            End Select
        End If
        ' This uses the folder and name boxes, so even a click on the row already shown refreshes
        ' the icon of the row last loaded.
        FileIcon = Drawing.Icon.ExtractAssociatedIcon(Me.FileLocationText.Text + Me.FileNameText.Text)
        OldIcon = Me.ArtPic.Image
        ' ToBitmap makes a separate bitmap, so the icon itself can be disposed right away.
        Me.ArtPic.Image = FileIcon.ToBitmap
        ' The icon and the picture it replaced are released, so repeated clicks keep no handles.
        FileIcon.Dispose()
        If OldIcon IsNot Nothing AndAlso Me.ArtPic.Image IsNot OldIcon Then OldIcon.Dispose()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Enter loads the selected row in the same way as a click. Unlike a click, it reloads the row
    ''' even if it is already shown. In the picture case it does not hide the media player.
    ''' </summary>
    Private Sub MyListView_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyListView.KeyPress
        ' As in the click handler, a failing statement is skipped rather than ending the handler.
        On Error Resume Next
        Dim dFileTime As Date
        Dim FileIcon As System.Drawing.Icon
        Dim OldIcon As Image
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            Select Case FileTypesBeingSearched
                Case "Picture Files (BMP, GIF, JPG, PNG, TIF)"

                    Me.Label3.Text = "Description:"
                    Me.Label4.Text = "File Size:"
                    Me.Label5.Text = "Exposure Timestamp:"
                    Me.TabDetails.Text = "Photo Details"
                    LabelOpening.Visible = True
                    LabelOpening.Parent = pBox
                    LabelOpening.BackColor = Color.Transparent
                    LabelOpening.ForeColor = System.Drawing.Color.Red
                    Application.DoEvents()

                    Me.pBox.ImageLocation = Me.MyListView.SelectedItems(0).SubItems(1).Text + Me.MyListView.SelectedItems(0).Text
                    GetPhotoInfo(Me.MyListView.SelectedItems(0).SubItems(1).Text + _
                        Me.MyListView.SelectedItems(0).Text, _
                        Me.MyListView.SelectedItems(0).Text, Me.MyListView.SelectedItems(0).SubItems(1).Text)
                    LabelOpening.Visible = False
                Case "Audio Files (AIF, CDA, MP3, MID, WAV, WMA)  --Experimental Feature--"
                    Me.TabDetails.Text = "Audio Track Details"
                    ' The audio branch here does not set pBox.ImageLocation, so a later click on
                    ' the same row still loads it.
                    pBox.Tag = Me.MyListView.FocusedItem.Index
                    Me.FileLocationText.Text = Me.MyListView.SelectedItems(0).SubItems(1).Text
                    Me.FileLocationText.Tag = Me.MyListView.SelectedItems(0).Text
                    Me.FileNameText.Text = Me.MyListView.SelectedItems(0).Text
                    Me.Label3.Text = "Artist:"
                    Me.Label4.Text = "Song:"
                    Me.Label5.Text = "Album:"
                    GetIDTag(Me.FileLocationText.Text + Me.FileNameText.Text)
                    Me.AxWindowsMediaPlayer1.URL = (Me.FileLocationText.Text + Me.FileNameText.Text)
                    Me.AxWindowsMediaPlayer1.Visible = True
                    Me.FileNameText.Tag = IO.Path.GetExtension(Me.FileNameText.Text)
                    ImageRenameButton.Enabled = False
                Case "Video Files (3GP, AVI, MOV, MP4, MPEG, MPG, VOB) --Experimental Feature--"
                    Me.TabDetails.Text = "Video File Details"
                    pBox.Tag = Me.MyListView.FocusedItem.Index
                    Me.FileLocationText.Text = Me.MyListView.SelectedItems(0).SubItems(1).Text
                    Me.FileLocationText.Tag = Me.MyListView.SelectedItems(0).Text
                    Me.FileNameText.Text = Me.MyListView.SelectedItems(0).Text
                    Me.Label3.Text = "Created:"
                    dFileTime = File.GetCreationTime(Me.MyListView.SelectedItems(0).SubItems(1).Text + Me.MyListView.SelectedItems(0).Text)
                    Me.DescriptionText.Text = dFileTime
                    Me.Label4.Text = "Modified:"
                    dFileTime = File.GetLastWriteTime(Me.MyListView.SelectedItems(0).SubItems(1).Text + Me.MyListView.SelectedItems(0).Text)
                    Me.ImageSizeText.Text = dFileTime
                    Me.Label5.Text = ""
                    Me.AxWindowsMediaPlayer1.URL = (Me.FileLocationText.Text + Me.FileNameText.Text)
                    Me.AxWindowsMediaPlayer1.Visible = True
                    Me.FileNameText.Tag = IO.Path.GetExtension(Me.FileNameText.Text)
                    ImageRenameButton.Enabled = False
                    Me.pBox.ImageLocation = Me.MyListView.SelectedItems(0).SubItems(1).Text + Me.MyListView.SelectedItems(0).Text
            End Select
        End If
        ' This block is outside the Enter test, so every key pressed in the list refreshes the
        ' icon.
        FileIcon = Drawing.Icon.ExtractAssociatedIcon(Me.FileLocationText.Text + Me.FileNameText.Text)
        OldIcon = Me.ArtPic.Image
        Me.ArtPic.Image = FileIcon.ToBitmap
        ' The icon and the picture it replaced are released, so repeated clicks keep no handles.
        FileIcon.Dispose()
        If OldIcon IsNot Nothing AndAlso Me.ArtPic.Image IsNot OldIcon Then OldIcon.Dispose()

        On Error GoTo 0
    End Sub
    Private Sub MyListView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyListView.LostFocus
    End Sub
    Private Sub MyListView_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyListView.MouseHover
    End Sub
    Private Sub MyListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyListView.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Returns to the criteria form. Each excluded folder is added back to its location list with
    ''' an "[EXCLUDE] " prefix before SearchForm is closed.
    ''' </summary>
    Private Sub WorkForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If FolderExcludeArray Is Nothing = False Then
            For i As Integer = 0 To FolderExcludeArray.Count - 1
                CriteriaForm.LocationList.Items.Add("[EXCLUDE] " + FolderExcludeArray(i))
            Next
        End If

        CriteriaForm.Show()
        SearchForm.Close()
    End Sub
    Private Sub WorkForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Private Sub WorkForm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

    End Sub
    Private Sub WorkForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Application.DoEvents()
        ' The flag is cleared and saved at once, so the tool-tip notice appears only on the first
        ' run.
        If My.Settings.FirstTime = True Then
            MsgBox("As you are new to this program, tool tips have been turned on. You may turn off tool tips at anytime by unchecking the Show Tips check box below.", MsgBoxStyle.Information, "Tool Tips Info")
            With My.Settings
                .FirstTime = False
                .Save()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Bulk delete for the checked rows. While the upgrade button is visible it shows UpgradeNotice
    ''' and deletes nothing.
    ''' </summary>
    Private Sub DelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelButton.Click
        If UpgradeButton.Visible = True Then
            UpgradeNotice.ShowDialog()
            Exit Sub
        End If

        ' Cancel matches no case and nothing is deleted.
        Dim UserResponse As Integer = MsgBox("Send the selected photo files to the Recycle Bin? If you select NO, they will be permanently deleted.", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Delete Photos")

        ' Both Yes and No are passed through unchanged. RemoveCheckedFiles tells Recycle Bin from
        ' permanent deletion by this value.
        Select Case UserResponse
            Case MsgBoxResult.Yes
                'Send To Recycle Bin
                Call RemoveCheckedFiles(UserResponse)
            Case MsgBoxResult.No
                'Permanently Delete
                Call RemoveCheckedFiles(UserResponse)
        End Select

    End Sub

    ''' <summary>
    ''' Each click switches between 388 by 277 and exactly double that size. Any width other than
    ''' 388 goes back to the small size.
    ''' </summary>
    Private Sub pBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pBox.Click
        If Me.pBox.Width = 388 Then
            Me.pBox.Width = 776
            Me.pBox.Height = 554
        Else
            Me.pBox.Width = 388
            Me.pBox.Height = 277
        End If
    End Sub
    ''' <summary>
    ''' A double-click first raises Click, which may have doubled the size, so the small size is
    ''' restored before the file is opened.
    ''' </summary>
    Private Sub pBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles pBox.DoubleClick
        Me.pBox.Width = 388
        Me.pBox.Height = 277
        Try
            Dim ImageViewer As New System.Diagnostics.Process
            ' The path comes from the list's selected row, and UseShellExecute opens it in
            ' whatever program is registered for its type.
            Dim ImageInfo As New System.Diagnostics.ProcessStartInfo(Me.MyListView.SelectedItems(0).SubItems(1).Text + Me.MyListView.SelectedItems(0).Text)
            ImageInfo.UseShellExecute = True
            ImageInfo.WindowStyle = ProcessWindowStyle.Normal
            ImageViewer.StartInfo = ImageInfo
            ImageViewer.Start()

        Catch ex As Exception
            MessageBox.Show("Could not open the image.", "Unable To Open", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub LabelOpening_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelOpening.Click

    End Sub
    ''' <summary>
    ''' Moves every checked file to one chosen folder. While the upgrade button is visible it shows
    ''' UpgradeNotice and moves nothing.
    ''' </summary>
    Private Sub MoveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveButton.Click

        If UpgradeButton.Visible = True Then
            UpgradeNotice.ShowDialog()
            Exit Sub
        End If

        Dim DestFolderDialog As New FolderBrowserDialog
        Dim DestinationFolder As String = ""
        Dim DiagResult As Integer

        With DestFolderDialog
            .RootFolder = Environment.SpecialFolder.Desktop
            .SelectedPath = My.Computer.FileSystem.SpecialDirectories.MyPictures
            .Description = "Select a new location for the photos you've checked."
            .ShowNewFolderButton = True
            ' Cancel leaves DestinationFolder empty, which skips the whole move below.
            DiagResult = .ShowDialog
            If DiagResult = Windows.Forms.DialogResult.OK Then
                DestinationFolder = .SelectedPath
            End If
        End With

        If DestinationFolder <> "" Then
            ' The folder separator is added so the folder can be joined to a file name. It is also the
            ' form stored back in each moved row.
            DestinationFolder = DestinationFolder & IO.Path.DirectorySeparatorChar
            MoveFileForm.Show()
            For i As Integer = 0 To MyListView.Items.Count - 1
                If MyListView.Items(i).Checked = True Then
                    MoveFileForm.Label1.Text = MyListView.Items(i).SubItems(1).Text + MyListView.Items(i).Text
                    ' A name clash skips only that file and the loop continues. For example,
                    ' choosing D:\Trip for a.jpg checks D:\Trip\a.jpg.
                    If My.Computer.FileSystem.FileExists(DestinationFolder + MyListView.Items(i).Text) = True Then
                        MsgBox("A file with the same name exists in the destination location.", MsgBoxStyle.Information, "Cannot Move File:" + MyListView.Items(i).Text)
                    Else
                        ' With DoNothing, a move the user cancels in the shell dialog returns
                        ' quietly. The existence check below then leaves that row unchanged.
                        My.Computer.FileSystem.MoveFile( _
                            MyListView.Items(i).SubItems(1).Text + MyListView.Items(i).Text, _
                            DestinationFolder + MyListView.Items(i).Text, _
                            Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, _
                            Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                        ' Only the folder column changes, and only once the file is there; the file
                        ' name stays the same.
                        If My.Computer.FileSystem.FileExists(DestinationFolder + MyListView.Items(i).Text) = True Then
                            MyListView.Items(i).SubItems(1).Text = DestinationFolder
                        End If
                    End If
                End If
            Next
            MoveFileForm.Close()

        End If
    End Sub
    ''' <summary>
    ''' Opens the double-clicked folder in Explorer. The list entry's text is used as the path,
    ''' minus any "[Excluded]" prefix.
    ''' </summary>
    Private Sub scannedLoc_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles scannedLoc.DoubleClick
        Dim scannedLocSelection As Integer = scannedLoc.SelectedIndex
        If scannedLocSelection < 0 Then
            Exit Sub
        End If
        Dim FolderPath As String = scannedLoc.Items(scannedLocSelection)

        ' The prefix "[Excluded]" is ten characters long. Only entries longer than nine characters
        ' are compared, and "[Excluded]D:\Trip\" becomes "D:\Trip\".
        If Len(scannedLoc.Items(scannedLocSelection)) > 9 Then
            If Microsoft.VisualBasic.Left(scannedLoc.Items(scannedLocSelection), 10) = "[Excluded]" Then
                FolderPath = scannedLoc.Items(scannedLocSelection)
                FolderPath = Microsoft.VisualBasic.Right(FolderPath, Len(FolderPath) - 10)
            End If
        End If
        Process.Start("explorer.exe", FolderPath)
    End Sub

    Private Sub scannedLoc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles scannedLoc.SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Deletes the file shown in the detail panel and removes its row, using the row index stored
    ''' in pBox.Tag.
    ''' </summary>
    Private Sub ImageDeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageDeleteButton.Click

        ' This stays 0 when the file is missing. Zero matches neither case below, so nothing
        ' happens, just as with Cancel.
        Dim UserSelection As Integer

        If My.Computer.FileSystem.FileExists(Me.FileLocationText.Text + Me.FileNameText.Text) = True Then
            UserSelection = MsgBox("Send this photo to the Recycle Bin? If you select NO, it will be permanently deleted.", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Delete Photo")
        Else
            MsgBox("Could not locate this image file:" + Chr(13) + Me.FileLocationText.Text + Me.FileNameText.Text, MsgBoxStyle.Information, "Delete Image File")
        End If

        Select Case UserSelection
            Case MsgBoxResult.Yes

                ' The preview image is dropped, and the player stopped and hidden, before the file
                ' is deleted, so neither holds it open.
                pBox.Image = Nothing
                If Me.AxWindowsMediaPlayer1.Visible = True Then
                    Me.AxWindowsMediaPlayer1.Ctlcontrols.stop()
                    Me.AxWindowsMediaPlayer1.Visible = False
                End If
                ' ThrowException turns a cancel in the shell dialog into
                ' OperationCanceledException. That exits before the row is removed, so the list
                ' still matches the disk.
                Try
                    My.Computer.FileSystem.DeleteFile( _
                        Me.FileLocationText.Text + Me.FileNameText.Text, _
                        Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, _
                        Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, _
                        Microsoft.VisualBasic.FileIO.UICancelOption.ThrowException)
                Catch ex As System.OperationCanceledException
                    Exit Sub
                End Try
                ' pBox.Tag holds the row index recorded when the row was shown. The row is removed
                ' only after the delete call returns without an exception.
                Me.MyListView.Items(pBox.Tag).Remove()
                Me.FileNameText.Text = Nothing
                Me.FileLocationText.Text = Nothing
                Me.DescriptionText.Text = Nothing
                Me.ImageSizeText.Text = Nothing
                Me.ExposureDateText.Text = Nothing
                Me.MyListView.Focus()
                Me.ArtPic.Image = Nothing
            ' The permanent-delete branch has the same order as the Recycle Bin branch: release
            ' the file, delete, then remove the row and clear the panel.
            Case MsgBoxResult.No
                pBox.Image = Nothing
                If Me.AxWindowsMediaPlayer1.Visible = True Then
                    Me.AxWindowsMediaPlayer1.Ctlcontrols.stop()
                    Me.AxWindowsMediaPlayer1.Visible = False
                End If
                Try
                    My.Computer.FileSystem.DeleteFile( _
                        Me.FileLocationText.Text + Me.FileNameText.Text, _
                        Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, _
                        Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently, _
                        Microsoft.VisualBasic.FileIO.UICancelOption.ThrowException)
                Catch ex As System.OperationCanceledException
                    MsgBox("error")
                    Exit Sub

                End Try
                Me.MyListView.Items(pBox.Tag).Remove()
                Me.MyListView.Focus()
                Me.FileNameText.Text = Nothing
                Me.FileLocationText.Text = Nothing
                Me.DescriptionText.Text = Nothing
                Me.ImageSizeText.Text = Nothing
                Me.ExposureDateText.Text = Nothing
                Me.ArtPic.Image = Nothing
        End Select
    End Sub
    ''' <summary>
    ''' Moves the file shown in the detail panel to a chosen folder and updates both its list row
    ''' and the location box.
    ''' </summary>
    Private Sub ImageMoveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageMoveButton.Click

        Dim DestFolderDialog As New FolderBrowserDialog
        ' The source is checked before the dialog opens, so a missing file never prompts for a
        ' destination.
        If My.Computer.FileSystem.FileExists(Me.FileLocationText.Text + Me.FileNameText.Text) = False Then
            MsgBox("Could not locate the file.", MsgBoxStyle.Information, "File Missing")
            Exit Sub
        End If

        Dim DestinationFolder As String = ""
        Dim DiagResult As Integer

        With DestFolderDialog
            .RootFolder = Environment.SpecialFolder.Desktop
            .SelectedPath = My.Computer.FileSystem.SpecialDirectories.MyPictures
            .Description = "Select a new location for this photo."
            .ShowNewFolderButton = True
            DiagResult = .ShowDialog
            If DiagResult = Windows.Forms.DialogResult.OK Then
                DestinationFolder = .SelectedPath
            End If
        End With
        If DestinationFolder <> "" Then
            DestinationFolder = DestinationFolder & IO.Path.DirectorySeparatorChar
            ' A file of the same name at the destination stops the move with a notice, and nothing
            ' is changed.
            If My.Computer.FileSystem.FileExists(DestinationFolder + Me.FileNameText.Text) = True Then
                MsgBox("A file with the same name exists in the destination location.", MsgBoxStyle.Information, "Cannot Move File")
            Else
                Try

                    My.Computer.FileSystem.MoveFile( _
                        Me.FileLocationText.Text + Me.FileNameText.Text, _
                        DestinationFolder + Me.FileNameText.Text, _
                        Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, _
                        Microsoft.VisualBasic.FileIO.UICancelOption.ThrowException)
                Catch ex As OperationCanceledException

                    ' A move cancelled in the shell dialog leaves the row and the boxes unchanged.
                    Exit Sub
                End Try
                ' The folder keeps its trailing separator so folder plus name still forms the full
                ' path.
                Me.MyListView.Items(pBox.Tag).SubItems(1).Text = DestinationFolder
                Me.FileLocationText.Text = DestinationFolder
                Me.MyListView.Focus()

            End If
        End If
    End Sub
    ''' <summary>
    ''' Renames the shown file to the text in the name box. The new name must keep the same
    ''' extension, compared without regard to case.
    ''' </summary>
    Private Sub ImageRenameButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageRenameButton.Click
        Dim fExtPos As Integer
        Dim fExt As String
        Dim fTestExt As String

        ' InStrRev counts from 1 and gives 0 when the name has no dot. In that case the stored
        ' extension is appended.
        fExtPos = InStrRev(Me.FileNameText.Text, ".")

        If fExtPos = 0 Then
            Me.FileNameText.Text = (Me.FileNameText.Text + Me.FileNameText.Tag)
            fExtPos = InStrRev(Me.FileNameText.Text, ".")
        End If

        ' This takes everything from the last dot on. For example, "Beach.JPG" has its dot at
        ' position 6 of 9, so Right takes 9 - 6 + 1 = 4 characters and gives ".JPG", which is then
        ' lowercased to ".jpg".
        fExt = (Microsoft.VisualBasic.Right(Me.FileNameText.Text, Len(Me.FileNameText.Text) - fExtPos + 1))
        fExt = Trim(LCase(fExt))
        fTestExt = LCase(Me.FileNameText.Tag)

        ' A file whose stored extension is empty can never pass this check. Appending "" leaves no
        ' dot, so fExt becomes the whole name, which does not match "".
        If fExt <> Trim(fTestExt) Then
            MsgBox("The file exstension must be the same.", MsgBoxStyle.Information, "Cannot Rename File")
        Else

            ' If a file with the new name already exists, including the unchanged current name,
            ' the method does nothing and shows no message.
            If My.Computer.FileSystem.FileExists((Me.FileLocationText.Text + Trim(Me.FileNameText.Text))) = False Then
                ' RenameFile takes the new name without a folder. The old name comes from the Tag
                ' set when the row was shown or by the last rename.
                My.Computer.FileSystem.RenameFile((Me.FileLocationText.Text + Me.FileLocationText.Tag), (Trim(Me.FileNameText.Text)))
                ' The list row and the stored old name are both updated, so a second rename starts
                ' from the new name.
                Me.MyListView.Items(pBox.Tag).SubItems(0).Text = Trim(Me.FileNameText.Text)
                Me.FileLocationText.Tag = Trim(Me.FileNameText.Text)
                Me.MyListView.Focus()

            End If
        End If
    End Sub
    Private Sub FileLocationText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileLocationText.TextChanged
    End Sub
    Private Sub FileNameText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileNameText.Click
    End Sub

    ''' <summary>
    ''' Any key enables Rename, but only after a row load has disabled it. KeyPress runs before the
    ''' key changes the text, so the blank test sees the name as it was before this key.
    ''' </summary>
    Private Sub FileNameText_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FileNameText.KeyPress
        If ImageRenameButton.Enabled = False Then
            ImageRenameButton.Enabled = True
        End If
        If Trim(Me.FileNameText.Text) = "" Then
            ImageRenameButton.Enabled = False
        End If
    End Sub

    Private Sub FileNameText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileNameText.TextChanged
    End Sub

    ''' <summary>
    ''' The setting is saved at once, so the tool-tip choice persists between runs.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            MyToolTip.Active = True
            With My.Settings
                .ShowTips = True
                .Save()
            End With
        Else
            MyToolTip.Active = False
            With My.Settings
                .ShowTips = False
                .Save()
            End With
        End If
    End Sub

    Private Sub UpgradeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpgradeButton.Click
        UpgradeForm.ShowDialog()
    End Sub
    Private Sub MyListView_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyListView.Validating

    End Sub

    Private Sub MyListView_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyListView.VisibleChanged

    End Sub
    ''' <summary>
    ''' Each click switches between checking by group and unchecking every row. The current mode is
    ''' kept in SmartCheck.Tag.
    ''' </summary>
    Private Sub SmartCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SmartCheck.Click

        Dim CurrentGroup As Integer = 0

        If SmartCheck.Tag = False Then
            SmartCheck.Tag = True
        Else
            SmartCheck.Tag = False
        End If

        If MyListView.Items.Count > 0 Then
            For i As Integer = 0 To MyListView.Items.Count - 1
                If SmartCheck.Tag = True Then
                    ' Each row's Tag holds a group number, and rows are walked in list order. For
                    ' Tags 0,0,1,1,2 this gives checked, checked, unchecked, checked, unchecked.
                    ' The first row after a group change is unchecked and moves CurrentGroup up by
                    ' one, so groups are expected to be adjacent and numbered consecutively from
                    ' 0.
                    If MyListView.Items(i).Tag = CurrentGroup Then
                        MyListView.Items(i).Checked = True
                    Else
                        MyListView.Items(i).Checked = False
                        CurrentGroup = CurrentGroup + 1
                    End If
                Else
                    MyListView.Items(i).Checked = False
                End If
            Next
        End If

    End Sub

    Private Sub AxWindowsMediaPlayer1_DoubleClickEvent(ByVal sender As Object, ByVal e As AxWMPLib._WMPOCXEvents_DoubleClickEvent) Handles AxWindowsMediaPlayer1.DoubleClickEvent
        'Double-click on the player to open the playing file in the default player

        Try
            Dim ImageViewer As New System.Diagnostics.Process
            ' Like a double-click on the picture, this opens the list's selected row in its
            ' default program rather than the file loaded in the player.
            Dim ImageInfo As New System.Diagnostics.ProcessStartInfo(Me.MyListView.SelectedItems(0).SubItems(1).Text + Me.MyListView.SelectedItems(0).Text)
            ImageInfo.UseShellExecute = True
            ImageInfo.WindowStyle = ProcessWindowStyle.Normal
            ImageViewer.StartInfo = ImageInfo
            ImageViewer.Start()
        Catch ex As Exception
            MessageBox.Show("Could not open file.", "Unable To Open", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try

    End Sub

    Private Sub AxWindowsMediaPlayer1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AxWindowsMediaPlayer1.Enter

    End Sub

    Private Sub ArtPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArtPic.Click
        'open Windows Explorer and select the file
        Process.Start("explorer.exe", "/select," + """" + Me.FileLocationText.Text + Me.FileNameText.Text + """")
    End Sub

    ''' <summary>
    ''' Shifting the icon one pixel down and right while the button is held, and back on release,
    ''' gives it a pressed look.
    ''' </summary>
    Private Sub ArtPic_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ArtPic.MouseDown
        With Me.ArtPic
            .Top = 185
            .Left = 13
        End With
    End Sub
    Private Sub ArtPic_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ArtPic.MouseUp
        With Me.ArtPic
            .Top = 184
            .Left = 12
        End With
    End Sub
End Class
