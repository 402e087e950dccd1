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
        unreadable.ForEach(Sub(name) rmdir(name))
        Directory.Delete(tmp, True)
    End Sub

    ' Makes the files, given as paths under tmp, and their folders.
    Private Sub MakeFiles(ParamArray names() As String)
        For Each name In names
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(tmp, name)))
            File.WriteAllText(Path.Combine(tmp, name), name)
        Next
    End Sub

    ' A folder whose name is not UTF-8 cannot be opened under Mono, as a folder without read
    ' rights cannot; the tests may run as root, who can read every other folder.
    Private Declare Function mkdir Lib "libc" (name As Byte(), mode As Integer) As Integer
    Private Declare Function rmdir Lib "libc" (name As Byte()) As Integer
    Private ReadOnly unreadable As New List(Of Byte())

    ' Makes such a folder in folder under tmp and gives its path as Mono lists it.
    Private Function MakeUnreadable(folder As String) As String
        Directory.CreateDirectory(Path.Combine(tmp, folder))
        unreadable.Add(Text.Encoding.UTF8.GetBytes(Path.Combine(tmp, folder, "bad")).Concat({CByte(&HFF), CByte(0)}).ToArray())
        mkdir(unreadable.Last(), &O755)
        Return Directory.GetDirectories(Path.Combine(tmp, folder), "bad*").Single()
    End Function

    ' Runs reply on each of the next count windows that open over the main one while it is open,
    ' and gives them.
    Private Function Answer(reply As Action(Of Form), Optional count As Integer = 1) As List(Of Form)
        Dim answered As New List(Of Form)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                If main.IsDisposed Then timer.Stop() : Return
                For Each f As Form In Application.OpenForms
                    If f IsNot main AndAlso f.Visible AndAlso Not answered.Contains(f) Then
                        answered.Add(f)
                        If answered.Count = count Then timer.Stop()
                        reply(f)
                        Exit For
                    End If
                Next
            End Sub
        timer.Start()
        Return answered
    End Function

    ' Clicks Browse and chooses folder in the dialog, then closes as many message boxes as
    ' messages says; Nothing cancels the dialog. Gives the windows answered.
    Private Function Browse(folder As String, Optional messages As Integer = 0) As List(Of Form)
        Dim dialog = CType(GetType(Global.FolderLister.folderlister).GetField("folderBrowserDialog1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(main), FolderBrowserDialog)
        If folder IsNot Nothing Then dialog.SelectedPath = folder
        Dim answered = Answer(Sub(f) If folder Is Nothing Then f.CancelButton.PerformClick() Else f.AcceptButton.PerformClick(), 1 + messages)
        main.Button1.PerformClick()
        Return answered
    End Function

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

        ' A folder that cannot be read is reported, and nothing is listed or counted.
        Assert.Equal(2, Browse(MakeUnreadable("three"), 1).Count)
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

        ' A subfolder that cannot be read is reported, and the walk goes on past it, whichever
        ' of x and y comes first.
        main.Button2.PerformClick()
        MakeFiles(Path.Combine("e", "x", "x.txt"), Path.Combine("e", "y", "y.txt"))
        MakeUnreadable(Path.Combine("e", "x"))
        MakeUnreadable(Path.Combine("e", "y"))
        Assert.Equal(3, Browse(Path.Combine(tmp, "e"), 2).Count)
        Assert.Equal("2", main.total.Text)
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
        Dim shown = Answer(Sub(f) f.Close())
        main.Save_.PerformClick()
        Assert.Single(shown)
        Assert.Empty(Directory.GetFiles(tmp))

        main.TextBox1.Text = "a.txt" & vbCrLf
        main.Save_.PerformClick()
        Dim saved = Directory.GetFiles(tmp).Single()
        Assert.EndsWith("\desktop\FolderTree.txt", saved)
        Assert.Equal(main.TextBox1.Text, File.ReadAllText(saved))
        Assert.Equal("OK!", main.Save_.Text)

        ' Where neither file can be written, both errors are shown and the button does not say OK!.
        main.Save_.Text = "Save.."
        File.Delete(saved)
        Directory.CreateDirectory(saved)
        Directory.CreateDirectory(Path.Combine(tmp, "c:\FolderTree.txt"))
        shown = Answer(Sub(f) f.Close(), 2)
        main.Save_.PerformClick()
        Assert.Equal(2, shown.Count)
        Assert.Equal("Save..", main.Save_.Text)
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
