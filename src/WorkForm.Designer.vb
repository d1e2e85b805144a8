<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WorkForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WorkForm))
        Me.MyListView = New System.Windows.Forms.ListView()
        Me.pFileName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.pLocation = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.pSize = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.DelButton = New System.Windows.Forms.Button()
        Me.MoveButton = New System.Windows.Forms.Button()
        Me.MyTabControl = New System.Windows.Forms.TabControl()
        Me.TabDetails = New System.Windows.Forms.TabPage()
        Me.ArtPic = New System.Windows.Forms.PictureBox()
        Me.ImageRenameButton = New System.Windows.Forms.Button()
        Me.ImageMoveButton = New System.Windows.Forms.Button()
        Me.ImageDeleteButton = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.FileLocationText = New System.Windows.Forms.TextBox()
        Me.ExposureDateText = New System.Windows.Forms.TextBox()
        Me.ImageSizeText = New System.Windows.Forms.TextBox()
        Me.DescriptionText = New System.Windows.Forms.TextBox()
        Me.FileNameText = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lblRecSearch = New System.Windows.Forms.Label()
        Me.scannedLoc = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MyToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.UpgradeButton = New System.Windows.Forms.Button()
        Me.pBox = New System.Windows.Forms.PictureBox()
        Me.SmartCheck = New System.Windows.Forms.Label()
        Me.LabelOpening = New System.Windows.Forms.Label()
        Me.lblResults = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.AxWindowsMediaPlayer1 = New AxWMPLib.AxWindowsMediaPlayer()
        Me.MyTabControl.SuspendLayout()
        Me.TabDetails.SuspendLayout()
        CType(Me.ArtPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.pBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MyListView
        '
        Me.MyListView.CheckBoxes = True
        Me.MyListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.pFileName, Me.pLocation, Me.pSize})
        Me.MyListView.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MyListView.FullRowSelect = True
        Me.MyListView.GridLines = True
        Me.MyListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.MyListView.Location = New System.Drawing.Point(24, 315)
        Me.MyListView.MultiSelect = False
        Me.MyListView.Name = "MyListView"
        Me.MyListView.Size = New System.Drawing.Size(847, 224)
        Me.MyListView.TabIndex = 0
        Me.MyToolTip.SetToolTip(Me.MyListView, resources.GetString("MyListView.ToolTip"))
        Me.MyListView.UseCompatibleStateImageBehavior = False
        Me.MyListView.View = System.Windows.Forms.View.Details
        '
        'pFileName
        '
        Me.pFileName.Text = "      FileName"
        Me.pFileName.Width = 249
        '
        'pLocation
        '
        Me.pLocation.Text = "Location"
        Me.pLocation.Width = 501
        '
        'pSize
        '
        Me.pSize.Text = "File Size"
        Me.pSize.Width = 90
        '
        'DelButton
        '
        Me.DelButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.DelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DelButton.Location = New System.Drawing.Point(788, 552)
        Me.DelButton.Name = "DelButton"
        Me.DelButton.Size = New System.Drawing.Size(83, 23)
        Me.DelButton.TabIndex = 2
        Me.DelButton.TabStop = False
        Me.DelButton.Text = "Delete All..."
        Me.MyToolTip.SetToolTip(Me.DelButton, "Brings up a window that allows you to permanently DELETE" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "or move the CHECK MARKED photos to the recycle bin.")
        Me.DelButton.UseVisualStyleBackColor = True
        '
        'MoveButton
        '
        Me.MoveButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.MoveButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MoveButton.Location = New System.Drawing.Point(699, 552)
        Me.MoveButton.Name = "MoveButton"
        Me.MoveButton.Size = New System.Drawing.Size(83, 23)
        Me.MoveButton.TabIndex = 3
        Me.MoveButton.TabStop = False
        Me.MoveButton.Text = "Move All..."
        Me.MyToolTip.SetToolTip(Me.MoveButton, "Brings up a window that allows you to MOVE ALL" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the CHECK MARKED photos to a new location." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " ")
        Me.MoveButton.UseVisualStyleBackColor = True
        '
        'MyTabControl
        '
        Me.MyTabControl.Controls.Add(Me.TabDetails)
        Me.MyTabControl.Controls.Add(Me.TabPage2)
        Me.MyTabControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MyTabControl.Location = New System.Drawing.Point(432, 21)
        Me.MyTabControl.Name = "MyTabControl"
        Me.MyTabControl.SelectedIndex = 0
        Me.MyTabControl.Size = New System.Drawing.Size(439, 277)
        Me.MyTabControl.TabIndex = 4
        Me.MyTabControl.TabStop = False
        '
        'TabDetails
        '
        Me.TabDetails.Controls.Add(Me.ArtPic)
        Me.TabDetails.Controls.Add(Me.ImageRenameButton)
        Me.TabDetails.Controls.Add(Me.ImageMoveButton)
        Me.TabDetails.Controls.Add(Me.ImageDeleteButton)
        Me.TabDetails.Controls.Add(Me.Label6)
        Me.TabDetails.Controls.Add(Me.FileLocationText)
        Me.TabDetails.Controls.Add(Me.ExposureDateText)
        Me.TabDetails.Controls.Add(Me.ImageSizeText)
        Me.TabDetails.Controls.Add(Me.DescriptionText)
        Me.TabDetails.Controls.Add(Me.FileNameText)
        Me.TabDetails.Controls.Add(Me.Label5)
        Me.TabDetails.Controls.Add(Me.Label4)
        Me.TabDetails.Controls.Add(Me.Label3)
        Me.TabDetails.Controls.Add(Me.Label2)
        Me.TabDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabDetails.Location = New System.Drawing.Point(4, 24)
        Me.TabDetails.Name = "TabDetails"
        Me.TabDetails.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDetails.Size = New System.Drawing.Size(431, 249)
        Me.TabDetails.TabIndex = 0
        Me.TabDetails.Text = "Photo Details"
        Me.TabDetails.UseVisualStyleBackColor = True
        '
        'ArtPic
        '
        Me.ArtPic.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ArtPic.Location = New System.Drawing.Point(12, 184)
        Me.ArtPic.Name = "ArtPic"
        Me.ArtPic.Size = New System.Drawing.Size(30, 30)
        Me.ArtPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ArtPic.TabIndex = 13
        Me.ArtPic.TabStop = False
        Me.MyToolTip.SetToolTip(Me.ArtPic, "Click to display in Windows Explorer.")
        '
        'ImageRenameButton
        '
        Me.ImageRenameButton.Enabled = False
        Me.ImageRenameButton.Location = New System.Drawing.Point(184, 218)
        Me.ImageRenameButton.Name = "ImageRenameButton"
        Me.ImageRenameButton.Size = New System.Drawing.Size(75, 23)
        Me.ImageRenameButton.TabIndex = 12
        Me.ImageRenameButton.TabStop = False
        Me.ImageRenameButton.Text = "&Rename"
        Me.MyToolTip.SetToolTip(Me.ImageRenameButton, "Click here to rename the photo." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " ")
        Me.ImageRenameButton.UseVisualStyleBackColor = True
        '
        'ImageMoveButton
        '
        Me.ImageMoveButton.Location = New System.Drawing.Point(265, 218)
        Me.ImageMoveButton.Name = "ImageMoveButton"
        Me.ImageMoveButton.Size = New System.Drawing.Size(75, 23)
        Me.ImageMoveButton.TabIndex = 11
        Me.ImageMoveButton.TabStop = False
        Me.ImageMoveButton.Text = "&Move..."
        Me.MyToolTip.SetToolTip(Me.ImageMoveButton, "Brings up a window that allows you to move" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the photo to a new location." & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Note: You can quickly move mu" & _
                "ltiple photos" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "by using the MOVE ALL Button located at the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "bottom of the window. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " ")
        Me.ImageMoveButton.UseVisualStyleBackColor = True
        '
        'ImageDeleteButton
        '
        Me.ImageDeleteButton.Location = New System.Drawing.Point(346, 218)
        Me.ImageDeleteButton.Name = "ImageDeleteButton"
        Me.ImageDeleteButton.Size = New System.Drawing.Size(75, 23)
        Me.ImageDeleteButton.TabIndex = 10
        Me.ImageDeleteButton.TabStop = False
        Me.ImageDeleteButton.Text = "&Delete..."
        Me.MyToolTip.SetToolTip(Me.ImageDeleteButton, resources.GetString("ImageDeleteButton.ToolTip"))
        Me.ImageDeleteButton.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 47)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 16)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Location:"
        '
        'FileLocationText
        '
        Me.FileLocationText.Enabled = False
        Me.FileLocationText.Location = New System.Drawing.Point(114, 41)
        Me.FileLocationText.Name = "FileLocationText"
        Me.FileLocationText.Size = New System.Drawing.Size(311, 22)
        Me.FileLocationText.TabIndex = 8
        '
        'ExposureDateText
        '
        Me.ExposureDateText.Enabled = False
        Me.ExposureDateText.Location = New System.Drawing.Point(168, 125)
        Me.ExposureDateText.Name = "ExposureDateText"
        Me.ExposureDateText.Size = New System.Drawing.Size(257, 22)
        Me.ExposureDateText.TabIndex = 7
        '
        'ImageSizeText
        '
        Me.ImageSizeText.Enabled = False
        Me.ImageSizeText.Location = New System.Drawing.Point(114, 97)
        Me.ImageSizeText.Name = "ImageSizeText"
        Me.ImageSizeText.Size = New System.Drawing.Size(311, 22)
        Me.ImageSizeText.TabIndex = 6
        '
        'DescriptionText
        '
        Me.DescriptionText.Enabled = False
        Me.DescriptionText.Location = New System.Drawing.Point(114, 69)
        Me.DescriptionText.Name = "DescriptionText"
        Me.DescriptionText.Size = New System.Drawing.Size(311, 22)
        Me.DescriptionText.TabIndex = 5
        '
        'FileNameText
        '
        Me.FileNameText.Location = New System.Drawing.Point(114, 13)
        Me.FileNameText.Name = "FileNameText"
        Me.FileNameText.Size = New System.Drawing.Size(311, 22)
        Me.FileNameText.TabIndex = 4
        Me.MyToolTip.SetToolTip(Me.FileNameText, "The file name of the photo being displayed. You" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "can rename the p" & _
                "hoto by changing its name and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "clicking on the RENAME Button." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " ")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 131)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(139, 16)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Exposure Timestamp:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 103)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Image Size:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Description:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "File Name:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lblRecSearch)
        Me.TabPage2.Controls.Add(Me.scannedLoc)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(431, 249)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Search Information"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'lblRecSearch
        '
        Me.lblRecSearch.AutoSize = True
        Me.lblRecSearch.ForeColor = System.Drawing.Color.Maroon
        Me.lblRecSearch.Location = New System.Drawing.Point(6, 218)
        Me.lblRecSearch.Name = "lblRecSearch"
        Me.lblRecSearch.Size = New System.Drawing.Size(50, 15)
        Me.lblRecSearch.TabIndex = 2
        Me.lblRecSearch.Text = "Nothing"
        '
        'scannedLoc
        '
        Me.scannedLoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scannedLoc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.scannedLoc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.scannedLoc.FormattingEnabled = True
        Me.scannedLoc.ItemHeight = 15
        Me.scannedLoc.Location = New System.Drawing.Point(9, 33)
        Me.scannedLoc.Name = "scannedLoc"
        Me.scannedLoc.Size = New System.Drawing.Size(416, 182)
        Me.scannedLoc.TabIndex = 1
        Me.scannedLoc.TabStop = False
        Me.MyToolTip.SetToolTip(Me.scannedLoc, "Double-Click to open  the folder" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in Windows Explorer. ")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(304, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "The following folders were scanned for duplicates."
        '
        'MyToolTip
        '
        Me.MyToolTip.AutoPopDelay = 14000
        Me.MyToolTip.InitialDelay = 500
        Me.MyToolTip.ReshowDelay = 100
        Me.MyToolTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.MyToolTip.ToolTipTitle = "Getting Started Tip"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBox1.Location = New System.Drawing.Point(521, 556)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(76, 17)
        Me.CheckBox1.TabIndex = 8
        Me.CheckBox1.TabStop = False
        Me.CheckBox1.Text = "Show Tips"
        Me.MyToolTip.SetToolTip(Me.CheckBox1, "Uncheck here to disable these pop-ups." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " ")
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'UpgradeButton
        '
        Me.UpgradeButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.UpgradeButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UpgradeButton.Location = New System.Drawing.Point(610, 552)
        Me.UpgradeButton.Name = "UpgradeButton"
        Me.UpgradeButton.Size = New System.Drawing.Size(83, 23)
        Me.UpgradeButton.TabIndex = 9
        Me.UpgradeButton.TabStop = False
        Me.UpgradeButton.Text = "Upgrade..."
        Me.MyToolTip.SetToolTip(Me.UpgradeButton, "When you upgrade your copy of this program," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "all the locked feat" & _
                "ures will be available." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " ")
        Me.UpgradeButton.UseVisualStyleBackColor = True
        '
        'pBox
        '
        Me.pBox.BackColor = System.Drawing.Color.White
        Me.pBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pBox.ErrorImage = Nothing
        Me.pBox.Location = New System.Drawing.Point(24, 21)
        Me.pBox.Name = "pBox"
        Me.pBox.Size = New System.Drawing.Size(388, 277)
        Me.pBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pBox.TabIndex = 1
        Me.pBox.TabStop = False
        Me.pBox.WaitOnLoad = True
        Me.MyToolTip.SetToolTip(Me.pBox, "Displays the selected photo from" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the list below." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dou" & _
                "ble-click here to open the photo" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in your default image viewer." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sing" & _
                "le-click to toggle between" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "normal and large view." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " ")
        '
        'SmartCheck
        '
        Me.SmartCheck.BackColor = System.Drawing.Color.Transparent
        Me.SmartCheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SmartCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SmartCheck.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.SmartCheck.Location = New System.Drawing.Point(25, 316)
        Me.SmartCheck.Name = "SmartCheck"
        Me.SmartCheck.Size = New System.Drawing.Size(21, 21)
        Me.SmartCheck.TabIndex = 12
        Me.SmartCheck.Text = "√"
        Me.SmartCheck.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.MyToolTip.SetToolTip(Me.SmartCheck, "Places a check next to all but one photo in each" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "group of photos list" & _
                "ed below.")
        '
        'LabelOpening
        '
        Me.LabelOpening.AutoSize = True
        Me.LabelOpening.BackColor = System.Drawing.Color.Transparent
        Me.LabelOpening.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LabelOpening.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelOpening.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelOpening.Location = New System.Drawing.Point(32, 31)
        Me.LabelOpening.Name = "LabelOpening"
        Me.LabelOpening.Size = New System.Drawing.Size(68, 16)
        Me.LabelOpening.TabIndex = 6
        Me.LabelOpening.Text = "Opening..."
        Me.LabelOpening.Visible = False
        '
        'lblResults
        '
        Me.lblResults.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResults.Location = New System.Drawing.Point(21, 552)
        Me.lblResults.Name = "lblResults"
        Me.lblResults.Size = New System.Drawing.Size(439, 23)
        Me.lblResults.TabIndex = 7
        Me.lblResults.Text = "0 Duplicate files found (o mb)."
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label7.Location = New System.Drawing.Point(46, 316)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(1, 23)
        Me.Label7.TabIndex = 11
        Me.Label7.Tag = ""
        '
        'AxWindowsMediaPlayer1
        '
        Me.AxWindowsMediaPlayer1.Enabled = True
        Me.AxWindowsMediaPlayer1.Location = New System.Drawing.Point(24, 21)
        Me.AxWindowsMediaPlayer1.Name = "AxWindowsMediaPlayer1"
        Me.AxWindowsMediaPlayer1.OcxState = CType(resources.GetObject("AxWindowsMediaPlayer1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxWindowsMediaPlayer1.Size = New System.Drawing.Size(388, 277)
        Me.AxWindowsMediaPlayer1.TabIndex = 13
        Me.MyToolTip.SetToolTip(Me.AxWindowsMediaPlayer1, "Plays the multimedia file." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Double-c" & _
                "lick here to open the file" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in your default multimedia player.")
        Me.AxWindowsMediaPlayer1.Visible = False
        '
        'WorkForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(896, 587)
        Me.Controls.Add(Me.LabelOpening)
        Me.Controls.Add(Me.MyTabControl)
        Me.Controls.Add(Me.SmartCheck)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.MyListView)
        Me.Controls.Add(Me.UpgradeButton)
        Me.Controls.Add(Me.MoveButton)
        Me.Controls.Add(Me.DelButton)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.lblResults)
        Me.Controls.Add(Me.AxWindowsMediaPlayer1)
        Me.Controls.Add(Me.pBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "WorkForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Duplicate Photo Finder"
        Me.MyTabControl.ResumeLayout(False)
        Me.TabDetails.ResumeLayout(False)
        Me.TabDetails.PerformLayout()
        CType(Me.ArtPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.pBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MyListView As System.Windows.Forms.ListView
    Friend WithEvents pFileName As System.Windows.Forms.ColumnHeader
    Friend WithEvents pLocation As System.Windows.Forms.ColumnHeader
    Friend WithEvents pSize As System.Windows.Forms.ColumnHeader
    Friend WithEvents pBox As System.Windows.Forms.PictureBox
    Friend WithEvents DelButton As System.Windows.Forms.Button
    Friend WithEvents MoveButton As System.Windows.Forms.Button
    Friend WithEvents MyTabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabDetails As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents MyToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LabelOpening As System.Windows.Forms.Label
    Friend WithEvents lblResults As System.Windows.Forms.Label
    Friend WithEvents scannedLoc As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblRecSearch As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ExposureDateText As System.Windows.Forms.TextBox
    Friend WithEvents ImageSizeText As System.Windows.Forms.TextBox
    Friend WithEvents DescriptionText As System.Windows.Forms.TextBox
    Friend WithEvents FileNameText As System.Windows.Forms.TextBox
    Friend WithEvents ImageMoveButton As System.Windows.Forms.Button
    Friend WithEvents ImageDeleteButton As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents FileLocationText As System.Windows.Forms.TextBox
    Friend WithEvents ImageRenameButton As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents UpgradeButton As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents SmartCheck As System.Windows.Forms.Label
    Friend WithEvents AxWindowsMediaPlayer1 As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents ArtPic As System.Windows.Forms.PictureBox
End Class
