<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives Form1 and its dialogs through their controls and File menu; xUnit makes one instance per
''' test and then calls Dispose, which deletes every temporary folder NewFolder recorded during that
''' test.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly folders As New List(Of String)

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each folder As String In folders
            Directory.Delete(folder, True)
        Next
    End Sub

    ''' <summary>
    ''' Show raises Load and creates the control handles without starting a message loop, so a test
    ''' can set text, click and read results on its own thread.
    ''' </summary>
    Private Shared Function Shown() As Form1
        Dim form As New Form1
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Looks up a top-level control by its Name; nested controls are not found this way.
    ''' </summary>
    Private Shared Function Ctl(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Return CType(form.Controls(name), T)
    End Function

    ''' <summary>
    ''' Takes the first top-level menu, where the File commands sit, and matches the exact caption,
    ''' ampersand included; First throws if none matches.
    ''' </summary>
    Private Shared Function FileMenu(ByVal form As Form, ByVal text As String) As MenuItem
        Return form.Menu.MenuItems(0).MenuItems.Cast(Of MenuItem).First(Function(item) item.Text = text)
    End Function

    ''' <summary>
    ''' Each file holds its own name in capitals, so a.log contains A.LOG, and a merged result shows
    ''' which files went in and in what order.
    ''' </summary>
    Private Function NewFolder(ByVal ParamArray files() As String) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        folders.Add(folder)
        For Each name As String In files
            File.WriteAllText(Path.Combine(folder, name), name.ToUpper())
        Next
        Return folder
    End Function

    Private Shared Function Listed(ByVal form As Form) As String()
        Return Ctl(Of ListBox)(form, "lstData").Items.Cast(Of String).OrderBy(Function(name) name).ToArray()
    End Function

    ' Runs the action from the message loop of the modal dialog that the caller opens next.
    Private Shared Sub WhenModal(ByVal action As Action)
        ' A Windows Forms timer ticks on whichever message loop runs on this thread, here the
        ' modal one; the 300 ms delay lets the dialog open first.
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   ' Stopped before the action so no second tick can rerun it
                                   ' while the action itself pumps messages.
                                   timer.Stop()
                                   action()
                               End Sub
        timer.Start()
    End Sub

    Private Shared Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T).LastOrDefault()
    End Function

    <Fact>
    Public Sub ListFiles_ListsTheFilesDirectlyInTheFolder()
        Dim folder As String = NewFolder("a.log", "b.log")
        Directory.CreateDirectory(Path.Combine(folder, "inner"))
        Dim form As Form1 = Shown()
        form.Controls("txtDirectory").Text = folder
        Ctl(Of Button)(form, "btnGo").PerformClick()
        Assert.Equal({Path.Combine(folder, "a.log"), Path.Combine(folder, "b.log")}, Listed(form))
        Assert.Equal("2 files to be merged", form.Controls("Label1").Text)

        ' A file added after listing appears only once Refresh List rebuilds the list and the
        ' count.
        File.WriteAllText(Path.Combine(folder, "c.log"), "C")
        FileMenu(form, "&Refresh List").PerformClick()
        Assert.Equal(3, Listed(form).Length)
        Assert.Equal("3 files to be merged", form.Controls("Label1").Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub ListFiles_MissingFolderOrShortTextListsNothing()
        Dim form As Form1 = Shown()
        form.Controls("txtDirectory").Text = Path.Combine(NewFolder(), "missing")
        form.refreshAll()
        Assert.Equal("Invalid Directory", form.Controls("Label1").Text)
        Assert.Empty(Listed(form))

        ' A one-character entry lists nothing and leaves the label blank rather than reporting an
        ' invalid directory.
        form.Controls("txtDirectory").Text = "/"
        form.refreshAll()
        Assert.Equal("", form.Controls("Label1").Text)
        Assert.Empty(Listed(form))
        form.Close()
    End Sub

    <Fact>
    Public Sub Merge_AppendsEveryFileAndExtendsAnExistingMergedFile()
        Dim folder As String = NewFolder("a.log", "b.log")
        Dim merged As String = Path.Combine(folder, "merged.txt")
        Dim form As Form1 = Shown()
        form.Controls("txtDirectory").Text = folder
        form.Controls("txtMergedName").Text = "merged.txt"
        Ctl(Of Button)(form, "btnMerge").PerformClick()
        Dim first As String = File.ReadAllText(merged)
        ' The order in which the two files are appended is not fixed, so either is accepted.
        Assert.Contains(first, {"A.LOGB.LOG", "B.LOGA.LOG"})
        Assert.Equal("2 files merged", form.Controls("Label1").Text)

        FileMenu(form, "&Start Merge").PerformClick()
        Assert.Equal("2 files merged", form.Controls("Label1").Text)
        Dim second As String = File.ReadAllText(merged)
        ' The second merge appends to merged.txt, and the merged file, though it sits in the same
        ' folder, is neither counted nor copied into itself.
        Assert.StartsWith(first, second)
        Assert.Contains(second.Substring(first.Length), {"A.LOGB.LOG", "B.LOGA.LOG"})
        Assert.True(Ctl(Of Button)(form, "btnMerge").Enabled)

        ' A file that cannot be read is neither counted nor replaced by the text read before it.
        Dim withLocked As String = NewFolder("a.log", "b.log", "c.log")
        form.Controls("txtDirectory").Text = withLocked
        Dim files() As String = Directory.GetFiles(withLocked)
        ' FileShare.None makes Form1's read of the second file fail while the other two are read
        ' as usual; the expected text follows Directory.GetFiles order.
        Using locked As New FileStream(files(1), FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            form.StartMerge()
        End Using
        Assert.Equal("2 files merged", form.Controls("Label1").Text)
        Assert.Equal(File.ReadAllText(files(0)) & File.ReadAllText(files(2)), File.ReadAllText(Path.Combine(withLocked, "merged.txt")))

        form.Controls("txtDirectory").Text = Path.Combine(folder, "missing")
        ' A missing folder is reported with this text, which ends in a full stop, unlike the View
        ' message.
        form.StartMerge()
        Assert.Equal("Directory does not exist.", form.Controls("Label1").Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub FieldChecks_MergeAndViewNeedAMergedFileName()
        Dim form As Form1 = Shown()
        Dim merge As Button = Ctl(Of Button)(form, "btnMerge")
        Dim name As Control = form.Controls("txtMergedName")
        Dim folder As Control = form.Controls("txtDirectory")
        Assert.False(merge.Enabled)
        ' Yellow marks an empty required box; both buttons stay disabled until a merged file name
        ' is typed.
        Assert.Equal(Color.Yellow, name.BackColor)

        ' Each check comes right after assigning Text, so the form reacts to the change at once,
        ' with no message loop needed.
        name.Text = "merged.txt"
        Assert.True(merge.Enabled)
        Assert.True(form.Controls("btnView").Enabled)
        Assert.Equal(Color.White, name.BackColor)

        name.Text = ""
        Assert.False(merge.Enabled)
        Assert.False(form.Controls("btnView").Enabled)
        Assert.Equal(Color.Yellow, name.BackColor)

        folder.Text = "/tmp"
        Assert.Equal(Color.White, folder.BackColor)
        folder.Text = ""
        Assert.Equal(Color.Yellow, folder.BackColor)
        form.Close()
    End Sub

    <Fact>
    Public Sub Clear_EmptiesEverythingAndTurnsBothBoxesYellow()
        Dim form As Form1 = Shown()
        ' The Clear All button and the Clear menu item each run against the same filled-in state
        ' and must leave the same result.
        For Each clear As Action In {Sub() Ctl(Of Button)(form, "btnClearAll").PerformClick(), Sub() FileMenu(form, "&Clear").PerformClick()}
            form.Controls("txtDirectory").Text = NewFolder("a.log")
            form.Controls("txtMergedName").Text = "merged.txt"
            form.refreshAll()
            clear()
            Assert.Equal("", form.Controls("txtDirectory").Text)
            Assert.Equal("", form.Controls("txtMergedName").Text)
            Assert.Equal("", form.Controls("Label1").Text)
            Assert.Empty(Listed(form))
            Assert.Equal(Color.Yellow, form.Controls("txtDirectory").BackColor)
            Assert.Equal(Color.Yellow, form.Controls("txtMergedName").BackColor)
        Next
        form.Close()
    End Sub

    <Fact>
    Public Sub RememberFolder_SavedOnMergeAndOnCloseAndPutBackAtStart()
        ' GetSetting and SaveSetting use the per-user Visual Basic program settings; the value
        ' found before the test is put back in Finally.
        Dim kept As String = GetSetting("MergeLogs", "Settings", "SourceLocation")
        Try
            Dim folder As String = NewFolder("a.log")
            Dim form As Form1 = Shown()
            form.Controls("txtDirectory").Text = folder
            form.Controls("txtMergedName").Text = "merged.txt"
            form.StartMerge()
            ' A merge of a missing folder must not replace the folder saved by the successful
            ' merge before it.
            form.Controls("txtDirectory").Text = Path.Combine(folder, "missing")
            form.StartMerge()
            ' Dispose is used here and Close below, so the first check sees what the merge saved
            ' and the second what closing saved.
            form.Dispose()
            Dim again As Form1 = Shown()
            Assert.Equal(folder, again.Controls("txtDirectory").Text)

            ' The typed folder does not exist, yet closing the form saves it as typed.
            again.Controls("txtDirectory").Text = Path.Combine(folder, "typed")
            again.Close()
            Dim third As Form1 = Shown()
            Assert.Equal(Path.Combine(folder, "typed"), third.Controls("txtDirectory").Text)
            third.Close()
        Finally
            SaveSetting("MergeLogs", "Settings", "SourceLocation", kept)
        End Try
    End Sub

    <Fact>
    Public Sub View_MissingFolderIsReported()
        Dim form As Form1 = Shown()
        form.Controls("txtDirectory").Text = Path.Combine(NewFolder(), "missing")
        form.Controls("txtMergedName").Text = "merged.txt"
        Ctl(Of Button)(form, "btnView").PerformClick()
        Assert.Equal("Directory does not exist", form.Controls("Label1").Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub Browse_ChosenFolderGoesIntoTheBoxAndIsListed()
        Dim folder As String = NewFolder()
        Dim chosen As String = Path.Combine(folder, "sub")
        Directory.CreateDirectory(chosen)
        File.WriteAllText(Path.Combine(chosen, "x.log"), "x")
        Dim form As Form1 = Shown()
        form.Controls("txtDirectory").Text = folder
        Dim description As String = Nothing
        WhenModal(Sub()
                      ' The dialog's tree: Desktop, My Computer, then a node for each file system.
                      Dim dialog As Form = OpenForm(Of Form)()
                      description = String.Join("|", dialog.Controls.OfType(Of Label).Select(Function(label) label.Text))
                      Dim tree As TreeView = dialog.Controls.OfType(Of TreeView).First()
                      ' My Computer sits under the first root node, and its first child is taken
                      ' as the file system root.
                      Dim computer As TreeNode = tree.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(root) root.Text = "My Computer")
                      computer.Expand()
                      Dim node As TreeNode = computer.Nodes(0)
                      ' The path is walked one segment at a time from that root, and each node is
                      ' expanded before its children are searched.
                      For Each part As String In chosen.Split({"/"c}, StringSplitOptions.RemoveEmptyEntries)
                          node.Expand()
                          node = node.Nodes.Cast(Of TreeNode).First(Function(child) child.Text = part)
                      Next
                      tree.SelectedNode = node
                      dialog.Controls.OfType(Of Button).First(Function(button) button.Text = "OK").PerformClick()
                  End Sub)
        ' Find opens the folder dialog modally, so the action above runs inside it, and this call
        ' returns once OK has closed it.
        FileMenu(form, "&Find").PerformClick()
        Assert.Equal("Where are the files located that you wish to merge?", description)
        Assert.Equal(chosen, form.Controls("txtDirectory").Text)
        Assert.Equal({Path.Combine(chosen, "x.log")}, Listed(form))
        form.Close()
    End Sub

    <Fact>
    Public Sub Exit_ClosesTheWindowAndEndsTheProgram()
        ' Not shown through Shown: Exit is tested under Application.Run, whose message loop it has
        ' to end.
        Dim form As New Form1
        Dim closed As Boolean
        WhenModal(Sub()
                      FileMenu(form, "E&xit").PerformClick()
                      ' If Exit did not dispose the form, closing it here still ends
                      ' Application.Run, so the test cannot hang.
                      closed = form.IsDisposed
                      If Not closed Then form.Close()
                  End Sub)
        Application.Run(form)
        Assert.True(closed)
    End Sub

    <Fact>
    Public Sub About_OpensOverForm1AndOKClosesIt()
        Dim form As Form1 = Shown()
        Dim seen As String = Nothing
        WhenModal(Sub()
                      ' The About box is shown modally over Form1, so it is found among the open
                      ' forms while the timer fires.
                      Dim box As Form = OpenForm(Of about)()
                      seen = box.Text & "|" & box.Controls("lblName").Text & "|" & box.Controls("lblVersion").Text
                      Ctl(Of Button)(box, "btnOK").PerformClick()
                  End Sub)
        FileMenu(form, "&About").PerformClick()
        Assert.Equal("About Merge Logs|Merge Logs|Version " & GetType(Form1).Assembly.GetName().Version.ToString(), seen)
        Assert.Null(OpenForm(Of about)())
        Assert.True(form.Visible)
        form.Close()
    End Sub

End Class
