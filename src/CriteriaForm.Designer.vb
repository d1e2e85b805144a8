<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CriteriaForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CriteriaForm))
        Me.LocationList = New System.Windows.Forms.ListBox()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.RemoveButton = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.AboutButton = New System.Windows.Forms.Button()
        Me.ExcludeButton = New System.Windows.Forms.Button()
        Me.checkboxInfo = New System.Windows.Forms.Label()
        Me.RememberSettings = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FileTypeList = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.IgnoreFileSize = New System.Windows.Forms.CheckBox()
        Me.FileLenMax = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LocationList
        '
        Me.LocationList.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LocationList.FormattingEnabled = True
        Me.LocationList.Location = New System.Drawing.Point(37, 96)
        Me.LocationList.Name = "LocationList"
        Me.LocationList.Size = New System.Drawing.Size(601, 69)
        Me.LocationList.TabIndex = 1
        '
        'AddButton
        '
        Me.AddButton.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.AddButton.Location = New System.Drawing.Point(563, 171)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Size = New System.Drawing.Size(75, 23)
        Me.AddButton.TabIndex = 2
        Me.AddButton.Text = "Add..."
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'RemoveButton
        '
        Me.RemoveButton.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.RemoveButton.Location = New System.Drawing.Point(401, 171)
        Me.RemoveButton.Name = "RemoveButton"
        Me.RemoveButton.Size = New System.Drawing.Size(75, 23)
        Me.RemoveButton.TabIndex = 3
        Me.RemoveButton.Text = "Remove"
        Me.RemoveButton.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(37, 171)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(173, 17)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "Do not search subfolders."
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'SearchButton
        '
        Me.SearchButton.Enabled = False
        Me.SearchButton.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.SearchButton.Location = New System.Drawing.Point(563, 321)
        Me.SearchButton.Name = "SearchButton"
        Me.SearchButton.Size = New System.Drawing.Size(75, 23)
        Me.SearchButton.TabIndex = 6
        Me.SearchButton.Text = "Search"
        Me.SearchButton.UseVisualStyleBackColor = True
        '
        'AboutButton
        '
        Me.AboutButton.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.AboutButton.Location = New System.Drawing.Point(482, 321)
        Me.AboutButton.Name = "AboutButton"
        Me.AboutButton.Size = New System.Drawing.Size(75, 23)
        Me.AboutButton.TabIndex = 7
        Me.AboutButton.Text = "About"
        Me.AboutButton.UseVisualStyleBackColor = True
        '
        'ExcludeButton
        '
        Me.ExcludeButton.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.ExcludeButton.Location = New System.Drawing.Point(482, 171)
        Me.ExcludeButton.Name = "ExcludeButton"
        Me.ExcludeButton.Size = New System.Drawing.Size(75, 23)
        Me.ExcludeButton.TabIndex = 8
        Me.ExcludeButton.Text = "Exclude..."
        Me.ExcludeButton.UseVisualStyleBackColor = True
        '
        'checkboxInfo
        '
        Me.checkboxInfo.AutoSize = True
        Me.checkboxInfo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.checkboxInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.checkboxInfo.Location = New System.Drawing.Point(37, 191)
        Me.checkboxInfo.Name = "checkboxInfo"
        Me.checkboxInfo.Size = New System.Drawing.Size(308, 13)
        Me.checkboxInfo.TabIndex = 9
        Me.checkboxInfo.Text = "Remove all the list items to enable subfolder search."
        Me.checkboxInfo.Visible = False
        '
        'RememberSettings
        '
        Me.RememberSettings.AutoSize = True
        Me.RememberSettings.Checked = True
        Me.RememberSettings.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RememberSettings.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RememberSettings.Location = New System.Drawing.Point(37, 237)
        Me.RememberSettings.Name = "RememberSettings"
        Me.RememberSettings.Size = New System.Drawing.Size(183, 17)
        Me.RememberSettings.TabIndex = 10
        Me.RememberSettings.Text = "Remember search settings."
        Me.RememberSettings.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "1."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(34, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "File Types:"
        '
        'FileTypeList
        '
        Me.FileTypeList.Enabled = False
        Me.FileTypeList.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.FileTypeList.FormattingEnabled = True
        Me.FileTypeList.Items.AddRange(New Object() {"Audio Files (AIF, CDA, MP3, MID, WAV, WMA)  --Experimental Feature--", "Picture Files (BMP, GIF, JPG, PNG, TIF)", "Video Files (3GP, AVI, MOV, MP4, MPEG, MPG, VOB) --Experimental Feature--"})
        Me.FileTypeList.Location = New System.Drawing.Point(37, 40)
        Me.FileTypeList.Name = "FileTypeList"
        Me.FileTypeList.Size = New System.Drawing.Size(601, 21)
        Me.FileTypeList.Sorted = True
        Me.FileTypeList.TabIndex = 13
        Me.FileTypeList.Text = "Picture Files (BMP, GIF, JPG, PNG, TIF)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(9, 69)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 16)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "2."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(34, 71)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(119, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Search Location(s):"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 210)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(22, 16)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "3."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(34, 212)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(227, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Additional search options and settings."
        '
        'IgnoreFileSize
        '
        Me.IgnoreFileSize.AutoSize = True
        Me.IgnoreFileSize.Checked = True
        Me.IgnoreFileSize.CheckState = System.Windows.Forms.CheckState.Checked
        Me.IgnoreFileSize.Enabled = False
        Me.IgnoreFileSize.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IgnoreFileSize.Location = New System.Drawing.Point(37, 260)
        Me.IgnoreFileSize.Name = "IgnoreFileSize"
        Me.IgnoreFileSize.Size = New System.Drawing.Size(183, 17)
        Me.IgnoreFileSize.TabIndex = 21
        Me.IgnoreFileSize.Text = "Ignore all files smaller than"
        Me.IgnoreFileSize.UseVisualStyleBackColor = True
        '
        'FileLenMax
        '
        Me.FileLenMax.Enabled = False
        Me.FileLenMax.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.FileLenMax.Location = New System.Drawing.Point(226, 256)
        Me.FileLenMax.Name = "FileLenMax"
        Me.FileLenMax.Size = New System.Drawing.Size(56, 21)
        Me.FileLenMax.TabIndex = 22
        Me.FileLenMax.Text = "6000"
        Me.FileLenMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(288, 260)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 13)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "bytes."
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.searchmantrans
        Me.PictureBox1.Location = New System.Drawing.Point(527, 200)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(111, 109)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label4.Location = New System.Drawing.Point(104, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(245, 13)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Select a file type from the drop-down list."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label7.Location = New System.Drawing.Point(154, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(435, 13)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Use the buttons below to add, remove, or exclude folders from the search."
        '
        'CriteriaForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(650, 349)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.FileLenMax)
        Me.Controls.Add(Me.IgnoreFileSize)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.FileTypeList)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.RememberSettings)
        Me.Controls.Add(Me.checkboxInfo)
        Me.Controls.Add(Me.ExcludeButton)
        Me.Controls.Add(Me.AboutButton)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.RemoveButton)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.LocationList)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "CriteriaForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Duplicate Photo Finder"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LocationList As System.Windows.Forms.ListBox
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents RemoveButton As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents AboutButton As System.Windows.Forms.Button
    Friend WithEvents ExcludeButton As System.Windows.Forms.Button
    Friend WithEvents checkboxInfo As System.Windows.Forms.Label
    Friend WithEvents RememberSettings As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FileTypeList As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents IgnoreFileSize As System.Windows.Forms.CheckBox
    Friend WithEvents FileLenMax As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label

End Class
