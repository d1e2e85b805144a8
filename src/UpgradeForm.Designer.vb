<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UpgradeForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UpgradeForm))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.KC1 = New System.Windows.Forms.TextBox()
        Me.KC2 = New System.Windows.Forms.TextBox()
        Me.KC3 = New System.Windows.Forms.TextBox()
        Me.KC4 = New System.Windows.Forms.TextBox()
        Me.KC5 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.SantaPic = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        CType(Me.SantaPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(81, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(305, 80)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 176)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(360, 38)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Once the payment is made, you will be given a key code. Enter the key code below " & _
            "to upgrade this program."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label2.Location = New System.Drawing.Point(122, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(205, 15)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "http://www.vendor-site.example"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'KC1
        '
        Me.KC1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KC1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KC1.ForeColor = System.Drawing.Color.Red
        Me.KC1.Location = New System.Drawing.Point(125, 221)
        Me.KC1.Name = "KC1"
        Me.KC1.Size = New System.Drawing.Size(24, 22)
        Me.KC1.TabIndex = 20
        Me.KC1.TabStop = False
        Me.KC1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'KC2
        '
        Me.KC2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KC2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KC2.ForeColor = System.Drawing.Color.Red
        Me.KC2.Location = New System.Drawing.Point(156, 221)
        Me.KC2.Name = "KC2"
        Me.KC2.Size = New System.Drawing.Size(24, 22)
        Me.KC2.TabIndex = 21
        Me.KC2.TabStop = False
        Me.KC2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'KC3
        '
        Me.KC3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KC3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KC3.ForeColor = System.Drawing.Color.Red
        Me.KC3.Location = New System.Drawing.Point(186, 221)
        Me.KC3.Name = "KC3"
        Me.KC3.Size = New System.Drawing.Size(24, 22)
        Me.KC3.TabIndex = 22
        Me.KC3.TabStop = False
        Me.KC3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'KC4
        '
        Me.KC4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KC4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KC4.ForeColor = System.Drawing.Color.Red
        Me.KC4.Location = New System.Drawing.Point(216, 221)
        Me.KC4.Name = "KC4"
        Me.KC4.Size = New System.Drawing.Size(24, 22)
        Me.KC4.TabIndex = 23
        Me.KC4.TabStop = False
        Me.KC4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'KC5
        '
        Me.KC5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KC5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KC5.ForeColor = System.Drawing.Color.Red
        Me.KC5.Location = New System.Drawing.Point(246, 221)
        Me.KC5.Name = "KC5"
        Me.KC5.Size = New System.Drawing.Size(24, 22)
        Me.KC5.TabIndex = 24
        Me.KC5.TabStop = False
        Me.KC5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(63, 225)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Key Code:"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(121, 251)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(156, 13)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Thanks for upgrading!"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label5.Visible = False
        '
        'OKButton
        '
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OKButton.Location = New System.Drawing.Point(301, 246)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 27
        Me.OKButton.TabStop = False
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'SantaPic
        '
        Me.SantaPic.Image = My.Resources.Resources.Santa
        Me.SantaPic.Location = New System.Drawing.Point(19, 206)
        Me.SantaPic.Name = "SantaPic"
        Me.SantaPic.Size = New System.Drawing.Size(96, 63)
        Me.SantaPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.SantaPic.TabIndex = 28
        Me.SantaPic.TabStop = False
        Me.SantaPic.Visible = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.AboutPic
        Me.PictureBox3.Location = New System.Drawing.Point(1, 1)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(386, 60)
        Me.PictureBox3.TabIndex = 11
        Me.PictureBox3.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.ME_MINI2
        Me.PictureBox1.Location = New System.Drawing.Point(6, 64)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(70, 89)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(387, 281)
        Me.PictureBox2.TabIndex = 6
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'UpgradeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(387, 281)
        Me.Controls.Add(Me.SantaPic)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.KC5)
        Me.Controls.Add(Me.KC4)
        Me.Controls.Add(Me.KC3)
        Me.Controls.Add(Me.KC2)
        Me.Controls.Add(Me.KC1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "UpgradeForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Upgrade Information"
        CType(Me.SantaPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents KC1 As System.Windows.Forms.TextBox
    Friend WithEvents KC2 As System.Windows.Forms.TextBox
    Friend WithEvents KC3 As System.Windows.Forms.TextBox
    Friend WithEvents KC4 As System.Windows.Forms.TextBox
    Friend WithEvents KC5 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents SantaPic As System.Windows.Forms.PictureBox
End Class
