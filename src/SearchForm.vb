''' <summary>
''' The button caption doubles as scan state: "Cancel" while scanning, "Cancelling..." once a cancel
''' is requested, and "Results..." is treated as finished.
''' </summary>
Public Class SearchForm

    Private Sub ListBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub

    Private Sub WorkList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub SearchForm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub SearchForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The program hides this window before it closes it, and that close goes ahead. On the
        ' shown window, any caption other than "Results..." keeps it open and turns the close into
        ' a cancel request.
        If Me.Visible = False Then
        ElseIf ProgressButton.Text <> "Results..." Then
            e.Cancel = True
            CancelSearch = True
            ProgressButton.Text = "Cancelling..."
            ProgressButton.Enabled = False
        Else
            'if they click the x at the top of the form after the scan is done they exit the program
            End
        End If
    End Sub

    Private Sub SearchForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub SearchForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

    End Sub

    Private Sub ProgressButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgressButton.Click

        'if they click it during a scan it cancels the scan
        If ProgressButton.Text = "Cancel" Then
            Dim result As Integer = MsgBox("Are you sure you want to cancel the search?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Cancel Search")
            If (result = vbYes) Then
                ' Disabling matters because "Cancelling..." would otherwise send a click into the
                ' results branch.
                ProgressButton.Enabled = False
                ProgressButton.Text = "Cancelling..."
                CancelSearch = True
            End If

        Else
            'after scan is complete the results button opens the results screen
            WorkForm.Refresh()
            WorkForm.Show()

            ' Reset before Close so FormClosing does not see "Results..." and end the whole
            ' application.
            ProgressButton.Text = "Cancel"
            Me.Hide()
            Me.Close()
        End If

    End Sub

    Private Sub WorkList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkList.Click

    End Sub

    Private Sub WorkList_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkList.SelectedIndexChanged


    End Sub

    Private Sub myProgress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles myProgress.Click

    End Sub

    Private Sub ScanSpeed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScanSpeed.Click

    End Sub
End Class
