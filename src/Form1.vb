''' <summary>
''' Lets the user pick a folder, lists its files, and appends the text of each file in it to one
''' merged file named in txtMergedName, written into the same folder. The folder path is kept
''' between runs: GetDefault fills txtDirectory on load, and SaveDefault stores it on a successful
''' merge start and when the form closes. ShowFiles fills lstData and Label1 for display only, while
''' StartMerge reads the folder again on its own, so the list can differ from what actually gets
''' merged.
''' </summary>
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetDefault()

    End Sub
    ''' <summary>
    ''' Adds to lstData without clearing it first, so callers clear it beforehand (refreshAll, and
    ''' ClearSome in BrowseforFolder). The count here includes a merged file left by an earlier run,
    ''' which StartMerge skips.
    ''' </summary>
    Sub ShowFiles()

        Label1.Text = ""
        Label1.Visible = True

        Dim MyFiles() As String
        Dim FileName As String
        Dim fileCount As String
        Dim MyDirectory As String

        Try
            ' Paths of two characters or fewer are not listed, e.g. "C:" is skipped while "C:\" is
            ' read.
            If txtDirectory.Text.Length > 2 Then
                MyDirectory = txtDirectory.Text
                MyFiles = System.IO.Directory.GetFiles(MyDirectory, "*")

                fileCount = 0
                For Each FileName In MyFiles
                    fileCount = fileCount + 1
                    lstData.Items.Add(FileName)
                    ' fileCount is a String here, so + joins text: with three files the label ends
                    ' as "3 files to be merged".
                    Label1.Text = fileCount + " files to be merged"
                Next
            End If
        Catch
            ' Any exception from GetFiles, such as a missing folder or a malformed path, lands
            ' here; the list keeps whatever it held before.
            Label1.Text = "Invalid Directory"
        End Try


    End Sub
    Sub refreshAll()
        lstData.Items.Clear()
        ShowFiles()
    End Sub
    Private Sub btnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGo.Click
        refreshAll()
    End Sub

    Private Sub btnMerge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMerge.Click
        StartMerge()
    End Sub

    Sub StartMerge()

        Label1.Text = ""
        ' The button is disabled for the whole loop and re-enabled at the end, so a second click
        ' can't start an overlapping merge.
        btnMerge.Enabled = False
        Dim MyDirectory As String
        Dim MyFiles() As String
        Dim FileSource As String
        Dim MergedFileName As String
        Dim fileCount As Integer

        MyDirectory = txtDirectory.Text

        If System.IO.Directory.Exists(MyDirectory) = True Then
            ' The folder is saved only once it is known to exist.
            SaveDefault()

            Label1.Visible = True

            MergedFileName = txtMergedName.Text

            ' The file list is taken before the merged file is written, so a merged file created
            ' during this run is never in the list; one from an earlier run is filtered by name
            ' below.
            MyFiles = System.IO.Directory.GetFiles(MyDirectory, "*")
            fileCount = 0
            For Each FileSource In MyFiles
                ' A merged file left by an earlier run is not read back into itself.
                If String.Compare(System.IO.Path.GetFileName(FileSource), MergedFileName, True) = 0 Then Continue For
                ' From here on a failing step is skipped and the loop moves on; a file is counted
                ' only when it was read and written without an error.
                On Error Resume Next
                Dim objReader As New System.IO.StreamReader(FileSource)
                Dim Datum As String = objReader.ReadToEnd
                objReader.Close()
                ' Opening with append set to True adds to any existing merged file rather than
                ' replacing it, so repeated runs keep growing it. A new writer is opened and
                ' closed for each source file.
                Dim objWriter As New System.IO.StreamWriter(MyDirectory & "\" & MergedFileName, True)
                objWriter.Write(Datum)
                objWriter.Close()
                objWriter = Nothing
                Datum = Nothing
                If Err.Number = 0 Then fileCount = fileCount + 1
                Label1.Text = fileCount

            Next
            Label1.Text = fileCount & " files merged"
        Else
            Label1.Text = "Directory does not exist."
        End If

        btnMerge.Enabled = True

    End Sub

    Sub ClearSome()
        lstData.Items.Clear()
        Label1.Text = ""
    End Sub
    Sub ClearAll()
        txtMergedName.Text = Nothing
        txtMergedName.BackColor = Color.Yellow
        txtDirectory.Clear()
        txtDirectory.BackColor = Color.Yellow
        lstData.Items.Clear()
        Label1.Text = ""
    End Sub
    Private Sub btnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        ClearAll()
    End Sub

    Private Sub txtMergedName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMergedName.TextChanged
        ' Merge and View are both tied to the merged name; btnView's state follows whichever of
        ' the two text boxes changed last.
        If txtMergedName.Text = "" Then
            btnView.Enabled = False
            txtMergedName.BackColor = Color.Yellow
            btnMerge.Enabled = False
        Else
            btnView.Enabled = True
            txtMergedName.BackColor = Color.White
            btnMerge.Enabled = True
        End If
    End Sub

    Private Sub txtDirectory_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDirectory.TextChanged
        If txtDirectory.Text = "" Then
            btnView.Enabled = False
            txtDirectory.BackColor = Color.Yellow
        Else
            btnView.Enabled = True
            txtDirectory.BackColor = Color.White
        End If
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dispose()
    End Sub
    Sub ShowAboutBox()
        Try
            Dim box As New about
            box.ShowDialog(Me)
        Catch
        End Try

    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ShowAboutBox()
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        BrowseforFolder()
    End Sub
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        BrowseforFolder()
    End Sub
    Sub SaveDefault()
        SaveSetting("MergeLogs", "Settings", "SourceLocation", txtDirectory.Text)

    End Sub
    Sub GetDefault()

        ' GetSetting and SaveSetting use the Visual Basic per-user application settings store
        ' under the same application, section and key names, so the two calls must keep matching
        ' names.
        txtDirectory.Text = GetSetting("MergeLogs", "Settings", "SourceLocation")

    End Sub
    Sub BrowseforFolder()

        Dim myFolderBrowser As New FolderBrowserDialog()

        ClearSome()

        myFolderBrowser.SelectedPath = txtDirectory.Text
        myFolderBrowser.ShowNewFolderButton = False
        myFolderBrowser.Description = "Where are the files located that you wish to merge?"

        ' The dialog result isn't checked; on cancel SelectedPath keeps the preset value, so the
        ' text box keeps its path and the list is simply rebuilt.
        myFolderBrowser.ShowDialog()
        txtDirectory.Text = myFolderBrowser.SelectedPath
        ShowFiles()
    End Sub


    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        StartMerge()
    End Sub

    Private Sub Form1_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        SaveDefault()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ShowAboutBox()
    End Sub

    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        If txtDirectory.Text <> "" Then
            Dim MyDirectory As String
            MyDirectory = txtDirectory.Text

            If System.IO.Directory.Exists(MyDirectory) = True Then
                ' Passing a folder path to Process.Start opens it in the shell's file browser.
                Diagnostics.Process.Start(MyDirectory)
            Else
                Label1.Text = "Directory does not exist"
            End If
        End If

    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ClearAll()
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        refreshAll()
    End Sub

    ''' <summary>
    ''' Closing and Closed both save the folder, so it is written twice on a normal close.
    ''' </summary>
    Private Sub Form1_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        SaveDefault()
    End Sub
End Class
