Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms on one thread, answers the modal windows they open, raises their
''' events and makes the files that the tests search.
''' </summary>
Public Module Ui
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private UiThread As Thread
    Private ReadOnly DataHome As String = Environment.GetEnvironmentVariable("XDG_DATA_HOME")

    ''' <summary>Runs Body on the thread that owns the forms, with fresh forms and settings.</summary>
    Public Sub Run(ByVal Body As Action)
        If UiThread Is Nothing Then
            UiThread = New Thread(Sub()
                                      For Each Item As Action In Work.GetConsumingEnumerable()
                                          Item()
                                      Next
                                  End Sub)
            UiThread.IsBackground = True
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.Start()
        End If
        Dim Failure As ExceptionDispatchInfo = Nothing
        Using Done As New ManualResetEventSlim
            Work.Add(Sub()
                         Try
                             Fresh()
                             Body()
                         Catch ex As Exception
                             Failure = ExceptionDispatchInfo.Capture(ex)
                         Finally
                             Done.Set()
                         End Try
                     End Sub)
            Done.Wait()
        End Using
        If Failure IsNot Nothing Then Failure.Throw()
    End Sub

    Private Sub Fresh()
        With Program.Forms
            .WorkForm = Nothing
            .SearchForm = Nothing
            .UpgradeForm = Nothing
            .UpgradeNotice = Nothing
            .CriteriaForm = Nothing
        End With
        ' As at a first start: no saved settings.
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", DataHome)
        For Each Company As DirectoryInfo In Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)).GetDirectories()
            For Each Saved As DirectoryInfo In Company.GetDirectories("WindowsApplication1.Tests*")
                Saved.Delete(True)
            Next
        Next
        ProgramSettings.Default.Reload()
        ProgramSettings.Default.FirstTime = False
        FolderExcludeArray = Nothing
        CancelSearch = False
        IsUgraded = False
    End Sub

    ''' <summary>
    ''' Runs Act while a timer hands each modal window that it opens, in order, to Answers; a window
    ''' with no answer left is closed. Returns each window's title, and a message box's text.
    ''' </summary>
    Public Function Answering(ByVal Act As Action, ByVal ParamArray Answers() As Action(Of Form)) As List(Of String)
        Dim Seen As New List(Of String)
        Dim Handled As New HashSet(Of Form)
        Using Ticker As New System.Windows.Forms.Timer With {.Interval = 50}
            AddHandler Ticker.Tick, Sub()
                                        Handled.RemoveWhere(Function(Window) Not Window.Visible)
                                        For Each Window As Form In Application.OpenForms.Cast(Of Form).ToList()
                                            If Window.Modal AndAlso Window.Visible AndAlso Handled.Add(Window) Then
                                                Dim Message As FieldInfo = Window.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                                Seen.Add(Window.Text & If(Message Is Nothing, "", ": " & CStr(Message.GetValue(Window))))
                                                If Seen.Count <= Answers.Length Then
                                                    Answers(Seen.Count - 1)(Window)
                                                Else
                                                    Window.Close()
                                                End If
                                            End If
                                        Next
                                    End Sub
            Ticker.Start()
            Act()
        End Using
        Return Seen
    End Function

    ''' <summary>An answer that clicks the window's button with this caption.</summary>
    Public Function Press(ByVal Caption As String) As Action(Of Form)
        Return Sub(Window) AllControls(Window).OfType(Of Button)().First(Function(Item) Item.Text.Replace("&", "") = Caption).PerformClick()
    End Function

    ''' <summary>An answer that picks Folder in a folder dialog.</summary>
    Public Function Pick(ByVal Folder As String) As Action(Of Form)
        Return Sub(Window)
                   Dim Dialog As FolderBrowserDialog = Window.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Window)
                   Dialog.SelectedPath = Folder
                   Press("OK")(Window)
               End Sub
    End Function

    Private Iterator Function AllControls(ByVal Parent As Control) As IEnumerable(Of Control)
        For Each Child As Control In Parent.Controls
            Yield Child
            For Each Grandchild As Control In AllControls(Child)
                Yield Grandchild
            Next
        Next
    End Function

    ''' <summary>Runs Act at the first turn of the message loop at which Ready is True, as a click during a search.</summary>
    Public Sub Later(ByVal Act As Action, ByVal Ready As Func(Of Boolean))
        Dim Once As New System.Windows.Forms.Timer With {.Interval = 1}
        AddHandler Once.Tick, Sub()
                                  If Ready() Then
                                      Once.Stop()
                                      Act()
                                      Once.Dispose()
                                  End If
                              End Sub
        Once.Start()
    End Sub

    ''' <summary>Raises an event of Target through its protected On... method, as Windows Forms does.</summary>
    Public Sub Raise(ByVal Target As Object, ByVal Name As String, ByVal Args As EventArgs)
        Target.GetType().GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {Args.GetType()}, Nothing).Invoke(Target, {Args})
    End Sub

    ''' <summary>A new empty folder.</summary>
    Public Function NewFolder() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "dpf-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Return Folder
    End Function

    ''' <summary>Writes a JPEG of noise made from Seed, larger than the freeware size limit.</summary>
    Public Function Photo(ByVal FilePath As String, ByVal Seed As Integer) As String
        Directory.CreateDirectory(Path.GetDirectoryName(FilePath))
        Dim Noise As New Random(Seed)
        Using Picture As New Bitmap(120, 90)
            For X As Integer = 0 To 119
                For Y As Integer = 0 To 89
                    Picture.SetPixel(X, Y, Color.FromArgb(Noise.Next(256), Noise.Next(256), Noise.Next(256)))
                Next
            Next
            Picture.Save(FilePath, Imaging.ImageFormat.Jpeg)
        End Using
        Return FilePath
    End Function

    ''' <summary>
    ''' A folder holding two equal photos, one other photo and a third copy in the subfolder "sub",
    ''' added to the search with the Add button.
    ''' </summary>
    Public Function SearchFolder() As String
        Dim Folder As String = NewFolder()
        Photo(Path.Combine(Folder, "a.jpg"), 1)
        File.Copy(Path.Combine(Folder, "a.jpg"), Path.Combine(Folder, "b.jpg"))
        Photo(Path.Combine(Folder, "c.jpg"), 2)
        Photo(Path.Combine(Folder, "sub", "x.jpg"), 3)
        File.Copy(Path.Combine(Folder, "a.jpg"), Path.Combine(Folder, "sub", "IMG_1.JPG"))
        Add(Folder)
        Return Folder
    End Function

    ''' <summary>Adds Folder to the search with the Add button and its folder dialog.</summary>
    Public Sub Add(ByVal Folder As String)
        Program.Forms.CriteriaForm.Show()
        Answering(AddressOf Program.Forms.CriteriaForm.AddButton.PerformClick, Pick(Folder))
    End Sub

    ''' <summary>Runs the search; returns the messages it showed.</summary>
    Public Function Search(ByVal ParamArray Answers() As Action(Of Form)) As List(Of String)
        Return Answering(AddressOf Program.Forms.CriteriaForm.SearchButton.PerformClick, Answers)
    End Function

    ''' <summary>Searches, then opens the results with the Results button.</summary>
    Public Function Results(ByVal ParamArray Answers() As Action(Of Form)) As WorkForm
        Search()
        Answering(AddressOf Program.Forms.SearchForm.ProgressButton.PerformClick, Answers)
        Return Program.Forms.WorkForm
    End Function

    ''' <summary>Clicks the results row of this file, as a user does.</summary>
    Public Sub ClickRow(ByVal Name As String)
        Dim Row As ListViewItem = Program.Forms.WorkForm.MyListView.Items.Cast(Of ListViewItem).First(Function(Item) Item.Text = Name)
        Row.Selected = True
        Row.Focused = True
        Raise(Program.Forms.WorkForm.MyListView, "OnClick", EventArgs.Empty)
    End Sub
End Module
