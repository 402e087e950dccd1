<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Drives the program's main window, the default instance that My.Application starts,
' through its controls, on folders made in a temporary folder.
Public Class FolderListerTests
    Implements IDisposable

    Private ReadOnly main As Global.FolderLister.folderlister = Global.FolderLister.My.MyProject.Forms.folderlister
    Private ReadOnly tmp As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly startFolder As String = Environment.CurrentDirectory

    Public Sub New()
        Directory.CreateDirectory(tmp)
        main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        main.Close()
        Environment.CurrentDirectory = startFolder
        Directory.Delete(tmp, True)
    End Sub

    ' Makes the files, given as paths under tmp, and their folders.
    Private Sub MakeFiles(ParamArray names() As String)
        For Each name In names
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(tmp, name)))
            File.WriteAllText(Path.Combine(tmp, name), name)
        Next
    End Sub

    ' Runs reply on the next window that opens over the main one.
    Private Sub Answer(reply As Action(Of Form))
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms
                    If f IsNot main AndAlso f.Visible Then
                        timer.Stop()
                        reply(f)
                        Exit For
                    End If
                Next
            End Sub
        timer.Start()
    End Sub

    ' Clicks Browse and chooses folder in the dialog; Nothing cancels it.
    Private Sub Browse(folder As String)
        Dim dialog = CType(GetType(Global.FolderLister.folderlister).GetField("folderBrowserDialog1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(main), FolderBrowserDialog)
        If folder IsNot Nothing Then dialog.SelectedPath = folder
        Answer(Sub(f) If folder Is Nothing Then f.CancelButton.PerformClick() Else f.AcceptButton.PerformClick())
        main.Button1.PerformClick()
    End Sub

    Private Sub Raise(control As Control, handler As String, e As EventArgs)
        control.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

    Private Function Lines() As String()
        Return main.TextBox1.Text.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    <Fact>
    Public Sub BrowseListsFullPathsAndAddsToTotal()
        MakeFiles(Path.Combine("one", "a.txt"), Path.Combine("one", "b.log"), Path.Combine("two", "c.dat"))
        main.fullpath.Checked = True

        Browse(Path.Combine(tmp, "one"))
        Assert.Equal({Path.Combine(tmp, "one", "a.txt"), Path.Combine(tmp, "one", "b.log")}, Lines().OrderBy(Function(l) l))
        Assert.Equal("2", main.total.Text)

        Browse(Path.Combine(tmp, "two"))
        Assert.Equal(Path.Combine(tmp, "two", "c.dat"), Lines().Last())
        Assert.Equal("3", main.total.Text)

        Browse(Nothing)
        Assert.Equal(3, Lines().Length)
        Assert.Equal("3", main.total.Text)
    End Sub

    <Fact>
    Public Sub WithoutFullPathListsBareFileNames()
        MakeFiles("a.txt")
        Browse(tmp)
        Assert.Equal({"a.txt"}, Lines())
    End Sub

    <Fact>
    Public Sub SubfoldersAndSummaryListEveryFolderUnderItsOwnName()
        MakeFiles(Path.Combine("a", "b", "one.txt"), Path.Combine("a", "b", "two.log"), Path.Combine("a", "c", "three.dat"))
        Directory.CreateDirectory(Path.Combine(tmp, "a", "b", "d"))
        main.subfolders.Checked = True
        main.summary.Checked = True
        Browse(tmp)

        Dim l = Lines()
        Dim summaries = Enumerable.Range(0, l.Length - 1).Where(Function(i) l(i).StartsWith("A Total of ")).Select(Function(i) l(i) & l(i + 1))
        Dim says = Function(n As Integer, folder As String) "A Total of " & n & " files in " & Path.Combine(tmp, folder).ToUpper
        Dim expected = {says(0, ""), says(0, "a"), says(2, Path.Combine("a", "b")), says(0, Path.Combine("a", "b", "d")), says(1, Path.Combine("a", "c"))}
        Assert.Equal(expected.OrderBy(Function(x) x), summaries.OrderBy(Function(x) x))
        Assert.Equal({"one.txt", "three.dat", "two.log"}, l.Where(Function(x) Not x.StartsWith("_") AndAlso Not x.StartsWith("A Total") AndAlso Not x.StartsWith(tmp.ToUpper)).OrderBy(Function(x) x))
        Assert.Equal("3", main.total.Text)
    End Sub

    <Fact>
    Public Sub ClearEmptiesListAndTotal()
        MakeFiles("a.txt")
        Browse(tmp)
        main.Button2.PerformClick()
        Assert.Equal("", main.TextBox1.Text)
        Assert.Equal("0", main.total.Text)
    End Sub

    <Fact>
    Public Sub SaveWritesListToFolderTreeTxt()
        Environment.CurrentDirectory = tmp
        Dim shown As Form = Nothing
        Answer(Sub(f)
                   shown = f
                   f.Close()
               End Sub)
        main.Save_.PerformClick()
        Assert.NotNull(shown)
        Assert.Empty(Directory.GetFiles(tmp))

        main.TextBox1.Text = "a.txt" & vbCrLf
        main.Save_.PerformClick()
        Dim saved = Directory.GetFiles(tmp).Single()
        Assert.EndsWith("\desktop\FolderTree.txt", saved)
        Assert.Equal(main.TextBox1.Text, File.ReadAllText(saved))
        Assert.Equal("OK!", main.Save_.Text)
    End Sub

    <Fact>
    Public Sub TextSizeFollowsTrackBar()
        main.TrackBar1.Value = 4
        Raise(main.TrackBar1, "OnScroll", EventArgs.Empty)
        Assert.Equal(10.0F, main.TextBox1.Font.Size)
    End Sub

    <Fact>
    Public Sub AboutOpensCentredAndOkRestoresMainWindow()
        Raise(main.about_label, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(main.about_label.Links(0)))
        Dim about = Application.OpenForms.OfType(Of Global.FolderLister.About)().Single()
        Assert.False(main.Enabled)
        Assert.NotNull(about.PictureBox1.Image)
        Dim centre = main.DesktopLocation + New Size((main.Width - about.Width) \ 2, (main.Height - about.Height) \ 2)
        Assert.InRange(about.DesktopLocation.X, centre.X - 1, centre.X + 1)
        Assert.InRange(about.DesktopLocation.Y, centre.Y - 1, centre.Y + 1)

        about.OK.PerformClick()
        Assert.True(about.IsDisposed)
        Assert.True(main.Enabled)
        Assert.True(main.Opacity > 0.95)
    End Sub
End Class
