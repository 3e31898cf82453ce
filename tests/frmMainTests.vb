''' <summary>
''' Tests of the main window's jobs, on a frmMain that is shown as the program shows it. The file
''' dialogs are modal, so the tests hand the file name on as the button handlers do.
''' </summary>
Public Class frmMainTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets a fresh folder with a random name under the temp path, and Dispose deletes it
    ''' with its contents, so files never carry over between tests.
    ''' </summary>
    Private ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private ReadOnly Main As New frmMain

    Public Sub New()
        ' The form is shown before any test runs, so its controls exist as they do when the
        ' program runs.
        Main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Main.Dispose()
        Directory.Delete(Folder, True)
    End Sub

    Private Shared Function Run(ByVal Target As Object, ByVal Name As String, ByVal ParamArray Args() As Object) As Object
        ' Finds a non-public instance method by name and calls it. An exception thrown inside the
        ' method comes back wrapped by reflection, and a wrong name makes GetMethod return
        ' Nothing.
        Return Target.GetType().GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Target, Args)
    End Function

    ''' <summary>What btnLoad_Click does once its dialog has given a file name, without the thread.</summary>
    Private Sub LoadLines(ByVal ParamArray Lines() As String)
        ' A random name per call lets one test load twice without the second file clashing with
        ' the first.
        Dim Filename As String = Path.Combine(Folder, Path.GetRandomFileName() & ".txt")
        File.WriteAllLines(Filename, Lines)
        ' DEnableControls runs before LoadFile, as the button handler would run it. The tests then
        ' check what LoadFile leaves the buttons in.
        Run(Main, "DEnableControls")
        Run(Main, "LoadFile", Filename)
    End Sub

    Private Sub ClickProcess()
        Main.btnProcess.PerformClick()
        ' Process finishes on another thread. The loop pumps messages so that thread's updates to
        ' the form can run, and ends when btnProcess is enabled again or after 10 seconds. If the
        ' click never disabled the button, the loop ends at once.
        Dim Deadline As Date = Now.AddSeconds(10)
        While Not Main.btnProcess.Enabled AndAlso Now < Deadline
            Application.DoEvents()
        End While
    End Sub

    Private Function ButtonsEnabled() As Boolean
        Return Main.btnLoad.Enabled AndAlso Main.btnProcess.Enabled AndAlso Main.btnSave.Enabled AndAlso Main.btnClear.Enabled
    End Function

    ''' <summary>Runs a step that should tell of a failure, closes the message box it shows and gives
    ''' whether one came.</summary>
    Private Function ShowsMessage(ByVal Action As Action) As Boolean
        Dim Shown As Boolean
        ' This is a Windows Forms timer, so it ticks on this thread only while a message loop
        ' runs, such as the loop of a modal box opened inside Action. Any open form other than
        ' Main counts, and ToArray copies the list before the closes change it.
        Dim Tick As New Timer With {.Interval = 200}
        AddHandler Tick.Tick, Sub()
                                  For Each Box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(F) F IsNot Main).ToArray()
                                      Shown = True
                                      Box.Close()
                                  Next
                              End Sub
        Tick.Start()
        Action()
        Tick.Dispose()
        Return Shown
    End Function

    Private Shared Function Items(ByVal List As ListBox) As String()
        ' Cast fails if any item is not a String.
        Return List.Items.Cast(Of String)().ToArray()
    End Function

    <Fact>
    Public Sub StartShowsMainFormWithItsIconAfterSplashWithoutOK()
        Dim App As New 列表查重.My.MyApplication
        ' These protected startup steps are run through reflection. MainForm is read the same way,
        ' because it is not public.
        Run(App, "OnCreateSplashScreen")
        Dim Splash As SplashScreen = Assert.IsType(Of SplashScreen)(App.SplashScreen)
        Run(App, "OnCreateMainForm")
        Dim Started As frmMain = Assert.IsType(Of frmMain)(GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(App))
        ' Finally disposes both forms even when an assertion fails.
        Try
            Splash.Show()
            Assert.False(Splash.btnOK.Visible)
            Started.Show()
            Assert.Equal(0, Started.Icon.ToBitmap().GetPixel(8, 8).A)
        Finally
            Splash.Dispose()
            Started.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub LoadListsNonEmptyLinesInFileOrder()
        ' The empty line is dropped, but the two-space line is kept, which leaves 4 of 5 lines.
        LoadLines("b", "", "a", "  ", "b")
        Assert.Equal({"b", "a", "  ", "b"}, Items(Main.lstBefore))
        Assert.Equal("行数：4", Main.lblLines1.Text)
    End Sub

    <Fact>
    Public Sub LoadOfMissingFileTellsAndEnablesButtonsAgain()
        Run(Main, "DEnableControls")
        Assert.True(ShowsMessage(Sub() Run(Main, "LoadFile", Path.Combine(Folder, "missing.txt"))))
        Assert.True(ButtonsEnabled())
        Assert.Equal("行数：0", Main.lblLines1.Text)
    End Sub

    <Fact>
    Public Sub ProcessKeepsEachLineOnceSortedAndEnablesButtonsAgain()
        ' Five lines go in and three distinct ones come out, while the progress bar counts all 5
        ' input lines.
        LoadLines("c", "a", "c", "b", "a")
        ClickProcess()
        Assert.Equal({"a", "b", "c"}, Items(Main.lstAfter))
        Assert.Equal("行数：3", Main.lblLines2.Text)
        Assert.Equal(5, Main.prog.Value)
        Assert.Equal(5, Main.prog.Maximum)
        Assert.True(ButtonsEnabled())
    End Sub

    <Fact>
    Public Sub ProcessAgainAfterSecondLoadKeepsEachLineOnce()
        LoadLines("b", "a")
        ClickProcess()
        ' The expected result a, b, c holds b, which only the first load had, so the second load
        ' and process must not lose it. The a that both loads had appears once.
        LoadLines("a", "c")
        ClickProcess()
        Assert.Equal({"a", "b", "c"}, Items(Main.lstAfter))
    End Sub

    <Fact>
    Public Sub SaveReplacesFileWithRightList()
        LoadLines("b", "a", "b")
        ClickProcess()
        Dim Filename As String = Path.Combine(Folder, "out.txt")
        ' The file starts with three lines, so expecting exactly two checks that Save overwrites
        ' it rather than appending.
        File.WriteAllLines(Filename, {"old", "lines", "here"})
        Run(Main, "Save", Filename)
        Assert.Equal({"a", "b"}, File.ReadAllLines(Filename))
    End Sub

    <Fact>
    Public Sub SaveToFullDiskTellsAndEnablesButtonsAgain()
        LoadLines("a")
        ClickProcess()
        ' Every write to /dev/full fails for lack of space, which forces Save down its failure
        ' path.
        Assert.True(ShowsMessage(Sub() Run(Main, "Save", "/dev/full")))
        Assert.True(ButtonsEnabled())
        Assert.Equal("保存", Main.btnSave.Text)
    End Sub

    <Fact>
    Public Sub ClearEmptiesBothLists()
        LoadLines("a", "b")
        ClickProcess()
        Main.btnClear.PerformClick()
        Assert.Empty(Main.lstBefore.Items)
        Assert.Empty(Main.lstAfter.Items)
        Assert.Equal("行数：0", Main.lblLines1.Text)
        Assert.Equal("行数：0", Main.lblLines2.Text)
    End Sub

    <Fact>
    Public Sub DoubleClickOnRightCountEmptiesRightList()
        LoadLines("a", "b")
        ClickProcess()
        ' OnDoubleClick is protected, so it is invoked through reflection to raise DoubleClick as
        ' a user's double-click would.
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Main.lblLines2, {EventArgs.Empty})
        Assert.Empty(Main.lstAfter.Items)
        Assert.Equal({"a", "b"}, Items(Main.lstBefore))
    End Sub

    <Fact>
    Public Sub DoubleClickWhileProcessingLeavesRightListToTheWorker()
        LoadLines(Enumerable.Range(1, 30).Select(Function(i) "line" & i).ToArray())
        ' The count changes on the form's thread while Process runs, where a user's double-click comes.
        AddHandler Main.lblLines2.TextChanged, Sub()
                                                   ' This fires once, when the count reaches 10 partway
                                                   ' through 30 lines. The asserts below require that
                                                   ' the double-click leaves the worker's list whole.
                                                   If Main.lblLines2.Text = "行数：10" Then
                                                       GetType(Control).GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Main.lblLines2, {EventArgs.Empty})
                                                   End If
                                               End Sub
        ClickProcess()
        Assert.Equal(30, Main.lstAfter.Items.Count)
        Assert.Equal("行数：30", Main.lblLines2.Text)
    End Sub

    <Fact>
    Public Sub AboutShowsOKOnWhiteAndOKClosesIt()
        Dim About As SplashScreen = Nothing
        Dim OKVisible As Boolean
        Dim StillOpen As Boolean
        Dim Tick As New Timer With {.Interval = 200}
        ' The first tick grabs the About form, records whether OK shows, and clicks OK. A second
        ' tick can only find it if OK left it open, so it marks that and closes it.
        AddHandler Tick.Tick, Sub()
                                  If About Is Nothing Then
                                      About = Application.OpenForms.OfType(Of SplashScreen)().Single()
                                      OKVisible = About.btnOK.Visible
                                      About.btnOK.PerformClick()
                                  Else
                                      StillOpen = True
                                      About.Close()
                                  End If
                              End Sub
        Tick.Start()
        ' This returns only after the About form closes, so the asserts see what the ticks
        ' recorded.
        Main.btnAbout.PerformClick()
        Tick.Dispose()
        Assert.Equal(Color.White, About.BackColor)
        Assert.True(OKVisible)
        Assert.False(StillOpen)
        About.Dispose()
    End Sub
End Class
