''' <summary>
''' Unlocks the program's upgraded mode when the user types a key code split across five text boxes,
''' KC1 to KC5. Each box's TextChanged handler moves focus to the next box, whose GotFocus handler
''' empties it, so the code is entered left to right. check_key joins the trimmed boxes and, on a
''' match, sets the shared IsUgraded flag, changes WorkForm and CriteriaForm, locks the boxes and
''' saves UpgradedUser in My.Settings so the unlock survives a restart.
''' </summary>
Public Class UpgradeForm


    ''' <summary>
    ''' Both checks run on every call, so it can be called after each keystroke; a partial or wrong
    ''' code leaves all state unchanged.
    ''' </summary>
    Public Sub check_key()
        Dim a(4) As String
        a(0) = Trim(KC1.Text)
        a(1) = Trim(KC2.Text)
        a(2) = Trim(KC3.Text)
        a(3) = Trim(KC4.Text)
        a(4) = Trim(KC5.Text)

        ' Trimming drops spaces around each piece, but the joined pieces must match exactly.
        If String.Concat(a) = "21375" Then

            IsUgraded = True
            WorkForm.UpgradeButton.Visible = False
            CriteriaForm.Text = ("Duplicate Photo Finder")
            CriteriaForm.AboutButton.Text = ("About")
            Label5.Visible = True
            KC1.Enabled = False
            KC2.Enabled = False
            KC3.Enabled = False
            KC4.Enabled = False
            KC5.Enabled = False

            'Settings are saved so the user does not need the key code next time
            Dim settings = My.Settings
            settings.UpgradedUser = True
            settings.Save()
            settings = Nothing

            ' These three CriteriaForm options are part of the unlock; FormClosing enables the
            ' same three.
            CriteriaForm.FileTypeList.Enabled = True
            CriteriaForm.IgnoreFileSize.Enabled = True
            CriteriaForm.FileLenMax.Enabled = True
        End If

        'If the user lowers or mis-types the key code in CAPS, still works


        a(0) = UCase(Trim(KC1.Text))
        a(1) = UCase(Trim(KC2.Text))
        a(2) = UCase(Trim(KC3.Text))
        a(3) = UCase(Trim(KC4.Text))
        a(4) = UCase(Trim(KC5.Text))

        'this permits the user to use a seasonal key code in December
        If String.Concat(a) = "MERRY" Then

            ' The seasonal code is honoured only while the clock is before a fixed date;
            ' afterwards the match falls through silently with no message.
            If DateTime.Now < #12/31/2014# Then ' MERRY" can be typed in before December 31, 2014
                SantaPic.Visible = True
                IsUgraded = True
                WorkForm.UpgradeButton.Visible = False
                CriteriaForm.Text = ("Duplicate Photo Finder")
                CriteriaForm.AboutButton.Text = ("About")
                Label5.Visible = True
                Label5.Text = "A very merry Christmas to you!"
                KC1.Enabled = False
                KC2.Enabled = False
                KC3.Enabled = False
                KC4.Enabled = False
                KC5.Enabled = False

                Dim settings = My.Settings
                settings.UpgradedUser = True
                settings.Save()
                settings = Nothing

                CriteriaForm.FileTypeList.Enabled = True
                CriteriaForm.IgnoreFileSize.Enabled = True
                CriteriaForm.FileLenMax.Enabled = True
            End If
        End If




    End Sub

    Private Sub Label2_Click(sender As System.Object, e As System.EventArgs)

        System.Diagnostics.Process.Start("http://vendor-site.example/dpfupgradeinfo.html")
    End Sub



    ''' <summary>
    ''' Clearing on focus means revisiting a box erases it; if it held text, its TextChanged fires,
    ''' which rechecks the key and pushes focus on to the next box.
    ''' </summary>
    Private Sub KC1_GotFocus(sender As Object, e As System.EventArgs) Handles KC1.GotFocus
        KC1.Text = ""
    End Sub

    Private Sub KC1_TextChanged(sender As System.Object, e As System.EventArgs) Handles KC1.TextChanged
        check_key()
        KC2.Focus()
    End Sub

    Private Sub KC2_GotFocus(sender As Object, e As System.EventArgs) Handles KC2.GotFocus
        KC2.Text = ""
    End Sub

    Private Sub KC2_TextChanged(sender As System.Object, e As System.EventArgs) Handles KC2.TextChanged
        check_key()
        KC3.Focus()  'Set focus and make sure text box is empty
    End Sub

    Private Sub KC3_GotFocus(sender As Object, e As System.EventArgs) Handles KC3.GotFocus
        KC3.Text = ""
    End Sub

    Private Sub KC3_TextChanged(sender As System.Object, e As System.EventArgs) Handles KC3.TextChanged
        check_key()
        KC4.Focus()
    End Sub

    Private Sub KC4_GotFocus(sender As Object, e As System.EventArgs) Handles KC4.GotFocus
        KC4.Text = ""
    End Sub

    ''' <summary>
    ''' Moves focus on without a check; the full code is tested when KC5 changes.
    ''' </summary>
    Private Sub KC4_TextChanged(sender As System.Object, e As System.EventArgs) Handles KC4.TextChanged
        KC5.Focus()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub KC5_GotFocus(sender As Object, e As System.EventArgs) Handles KC5.GotFocus
        KC5.Text = ""
    End Sub

    Private Sub KC5_TextChanged(sender As System.Object, e As System.EventArgs) Handles KC5.TextChanged
        check_key()
    End Sub

    ''' <summary>
    ''' Checks once more before hiding, so a code left complete in the boxes is tested even if no
    ''' later change event fired; Hide keeps the form instance and its boxes.
    ''' </summary>
    Private Sub OKButton_Click(sender As System.Object, e As System.EventArgs) Handles OKButton.Click
        check_key()
        Me.Hide()
    End Sub

    Private Sub Label2_Click_1(sender As System.Object, e As System.EventArgs) Handles Label2.Click
        System.Diagnostics.Process.Start("http://vendor-site.example/dpfupgradeinfo.html")
    End Sub

    Private Sub PictureBox2_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox2.Click

    End Sub

    ''' <summary>
    ''' Runs on every close, whether or not a code matched.
    ''' </summary>
    Private Sub UpgradeForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        CriteriaForm.FileTypeList.Enabled = True
        CriteriaForm.IgnoreFileSize.Enabled = True
        CriteriaForm.FileLenMax.Enabled = True
    End Sub

    Private Sub UpgradeForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
