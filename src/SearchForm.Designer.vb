<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SearchForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SearchForm))
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.logo = New System.Windows.Forms.PictureBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.MyPicBox = New System.Windows.Forms.PictureBox()
        Me.myProgress = New System.Windows.Forms.ProgressBar()
        Me.ProgressButton = New System.Windows.Forms.Button()
        Me.WorkList = New System.Windows.Forms.ListView()
        Me.TimeR = New System.Windows.Forms.Label()
        Me.ScanSpeed = New System.Windows.Forms.Label()
        Me.lblScanLocation = New System.Windows.Forms.Label()
        CType(Me.logo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MyPicBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusLabel
        '
        Me.StatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.Location = New System.Drawing.Point(129, 21)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(344, 24)
        Me.StatusLabel.TabIndex = 1
        Me.StatusLabel.Text = "Step 1 of 2 - Searching for photos..."
        '
        'logo
        '
        Me.logo.Image = Global.WindowsApplication1.My.Resources.Resources.searchmanredclear
        Me.logo.Location = New System.Drawing.Point(-7, 12)
        Me.logo.Name = "logo"
        Me.logo.Size = New System.Drawing.Size(109, 158)
        Me.logo.TabIndex = 0
        Me.logo.TabStop = False
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(12, 376)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(312, 160)
        Me.ListBox1.Sorted = True
        Me.ListBox1.TabIndex = 2
        '
        'MyPicBox
        '
        Me.MyPicBox.Location = New System.Drawing.Point(104, 518)
        Me.MyPicBox.Name = "MyPicBox"
        Me.MyPicBox.Size = New System.Drawing.Size(100, 50)
        Me.MyPicBox.TabIndex = 4
        Me.MyPicBox.TabStop = False
        Me.MyPicBox.Visible = False
        '
        'myProgress
        '
        Me.myProgress.Location = New System.Drawing.Point(132, 49)
        Me.myProgress.Name = "myProgress"
        Me.myProgress.Size = New System.Drawing.Size(316, 23)
        Me.myProgress.TabIndex = 5
        Me.myProgress.Visible = False
        '
        'ProgressButton
        '
        Me.ProgressButton.Location = New System.Drawing.Point(373, 147)
        Me.ProgressButton.Name = "ProgressButton"
        Me.ProgressButton.Size = New System.Drawing.Size(75, 23)
        Me.ProgressButton.TabIndex = 6
        Me.ProgressButton.Text = "Cancel"
        Me.ProgressButton.UseVisualStyleBackColor = True
        '
        'WorkList
        '
        Me.WorkList.Location = New System.Drawing.Point(12, 278)
        Me.WorkList.Name = "WorkList"
        Me.WorkList.Size = New System.Drawing.Size(312, 92)
        Me.WorkList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.WorkList.TabIndex = 7
        Me.WorkList.UseCompatibleStateImageBehavior = False
        Me.WorkList.View = System.Windows.Forms.View.List
        '
        'TimeR
        '
        Me.TimeR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimeR.Location = New System.Drawing.Point(132, 79)
        Me.TimeR.Name = "TimeR"
        Me.TimeR.Size = New System.Drawing.Size(316, 23)
        Me.TimeR.TabIndex = 8
        '
        'ScanSpeed
        '
        Me.ScanSpeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScanSpeed.Location = New System.Drawing.Point(132, 102)
        Me.ScanSpeed.Name = "ScanSpeed"
        Me.ScanSpeed.Size = New System.Drawing.Size(316, 23)
        Me.ScanSpeed.TabIndex = 9
        '
        'lblScanLocation
        '
        Me.lblScanLocation.Location = New System.Drawing.Point(132, 49)
        Me.lblScanLocation.Name = "lblScanLocation"
        Me.lblScanLocation.Size = New System.Drawing.Size(316, 64)
        Me.lblScanLocation.TabIndex = 10
        '
        'SearchForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 174)
        Me.Controls.Add(Me.lblScanLocation)
        Me.Controls.Add(Me.ScanSpeed)
        Me.Controls.Add(Me.TimeR)
        Me.Controls.Add(Me.WorkList)
        Me.Controls.Add(Me.ProgressButton)
        Me.Controls.Add(Me.myProgress)
        Me.Controls.Add(Me.MyPicBox)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.logo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "SearchForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search In Progress"
        CType(Me.logo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MyPicBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents logo As System.Windows.Forms.PictureBox
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents MyPicBox As System.Windows.Forms.PictureBox
    Friend WithEvents myProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressButton As System.Windows.Forms.Button
    Friend WithEvents WorkList As System.Windows.Forms.ListView
    Friend WithEvents TimeR As System.Windows.Forms.Label
    Friend WithEvents ScanSpeed As System.Windows.Forms.Label
    Friend WithEvents lblScanLocation As System.Windows.Forms.Label
End Class
