''' <summary>
''' The search state that CriteriaForm, SearchForm, WorkForm and UpgradeForm share.
''' </summary>
Module Module1
    Public CancelSearch As Boolean
    Public FileTypesBeingSearched As String
    Public TheIgnoreFileLenOption As Boolean
    Public TheMaxFileLen As Long
    Public FileLenTotal As Double
    Public FolderExcludeArray() As String
    Public DoRecursiveSearch As Boolean
    Public IsUgraded As Boolean

    ''' <summary>
    ''' Adds a "size*path" entry to TheList for every file in TheFolder that matches ThePattern,
    ''' whatever its case, then does the same in each subfolder while DoRecursiveSearch is True.
    ''' Excluded folders and files under the size limit are left out.
    ''' </summary>
    Public Sub RecursiveSearch(ByVal TheFolder As String, ByVal ThePattern As String, ByVal TheList As ListBox)
        If CancelSearch = True Then
            Exit Sub
        End If
        If FolderExcludeArray IsNot Nothing AndAlso Array.IndexOf(FolderExcludeArray, TheFolder) >= 0 Then
            Exit Sub
        End If

        SearchForm.lblScanLocation.Text = TheFolder
        If WorkForm.scannedLoc.Items.Contains(TheFolder) = False Then
            WorkForm.scannedLoc.Items.Add(TheFolder)
        End If
        Application.DoEvents()

        For Each TheFile As String In IO.Directory.GetFiles(TheFolder)
            If LCase(IO.Path.GetFileName(TheFile)) Like LCase(ThePattern) Then
                Dim TheLen As Long = FileLen(TheFile)
                If TheIgnoreFileLenOption = False Or TheLen >= TheMaxFileLen Then
                    TheList.Items.Add(TheLen & "*" & TheFile)
                End If
            End If
        Next

        If DoRecursiveSearch = True Then
            For Each TheSubFolder As String In IO.Directory.GetDirectories(TheFolder)
                RecursiveSearch(TheSubFolder, ThePattern, TheList)
            Next
        End If
    End Sub
End Module
