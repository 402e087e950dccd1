''' <summary>
''' Lists the files of a folder the user picks into a text box, as bare names or full paths, and can
''' descend into every subfolder. get_data reads the chosen folder into the shared fields files,
''' subf and fold. ListFiles appends the current folder's listing to the shared buffer sb, and texts
''' moves sb into TextBox1 and shows the running count. subfldr repeats this depth-first for every
''' subfolder. Button2 resets the shared state, and savetxt writes the text box to a file.
''' </summary>
Public Class folderlister
    ''' <summary>
    ''' These hold the current folder's file paths and subfolder paths; get_data and subfldr
    ''' overwrite them for each folder.
    ''' </summary>
    Dim files() As String
    Dim subf() As String

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        get_data()
    End Sub

    Dim slash As Integer
    ''' <summary>
    ''' Running file count across every listing since the last reset; only Button2 sets it back to
    ''' zero.
    ''' </summary>
    Dim all As ULong
    Dim filename As String

    Function get_data()

        Dim result As DialogResult
        result = folderBrowserDialog1.ShowDialog


        ' Cancel skips everything and just returns files.
        If result = Windows.Forms.DialogResult.OK Then
            ' A folder that cannot be read is reported, and nothing is listed or counted.
            On Error GoTo unreadable
            subf = IO.Directory.GetDirectories(folderBrowserDialog1.SelectedPath)
            files = System.IO.Directory.GetFiles(folderBrowserDialog1.SelectedPath, "*.*")
            ' Once both reads succeed, later errors are skipped instead of reaching the unreadable
            ' handler.
            On Error Resume Next
            ' Counts add up across runs, for example 3 files and then 5 gives 8 until Button2 is
            ' pressed.
            all += files.Length
            fold = folderBrowserDialog1.SelectedPath
            ListFiles()
            texts()
            If subfolders.Checked = True Then
                subfldr(folderBrowserDialog1.SelectedPath)
                ' A second flush shows the subfolder listings that subfldr appended to sb.
                texts()
            End If
        End If

        ' Returning here keeps the successful path from falling into the error message.
        Return files
unreadable:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        Return files

    End Function

    Function GetFileName(ByVal s As String)
        ' Example: "C:\a\b.txt" gives "b.txt" (under Mono on Linux the separator is "/"); with no
        ' separator, -1 + 1 keeps the whole string.
        slash = s.LastIndexOf(IO.Path.DirectorySeparatorChar)
        filename = s.Substring(slash + 1)
        Return filename
    End Function
    Private Sub Save__Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save_.Click
        savetxt()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        TextBox1.Clear()
        all = 0
        total.Text = "0"
        subf = Nothing
        files = Nothing
        fold = ""
    End Sub

    Private Sub TrackBar1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        Dim MyFont As Font = TextBox1.Font

        ' The font size is 6 plus the slider value, so 4 gives 10 points; the name is kept and the
        ' style becomes Regular.
        TextBox1.Font = New Font(MyFont.Name, 6 + (TrackBar1.Value), FontStyle.Regular)

    End Sub
    Dim item As String
    Dim fold As String
    ''' <summary>
    ''' ListFiles fills this buffer, and texts empties it.
    ''' </summary>
    Dim sb As New System.Text.StringBuilder()

    Sub ListFiles()
        folderBrowserDialog1.Dispose()


        For Each item In files
            If fullpath.Checked = True Then
                sb.Append(item & vbCrLf)
            Else

                sb.Append(Me.GetFileName(item) & vbCrLf)
            End If
        Next
        If summary.Checked = True Then
            sb.Append(vbCrLf & "_______________________________________")

            ' This is the current folder's own count, not the running total.
            sb.Append(vbCrLf & "A Total of " & files.Length.ToString & " files in ")
            ' fold is the folder just listed: get_data and subfldr set it before calling here.
            sb.Append(vbCrLf & fold.ToUpper & vbCrLf & vbCrLf)
        End If
    End Sub
    Sub texts()


        ' Appends rather than replaces, so successive runs stack up until Button2 clears the box.
        TextBox1.Text &= sb.ToString
        total.Text = all
        ' Emptying the buffer keeps the next flush from repeating text.
        sb.Remove(0, sb.Length)
    End Sub

    Private Sub about_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles about_label.LinkClicked
        Me.ShowChildFrom(Me, My.Forms.About)

    End Sub

    Sub ShowChildFrom(ByRef folderlister As Windows.Forms.Form, ByRef about As Windows.Forms.Form)

        Call AnimateOpacity("-", 1) 'al hacer invisible el padre , la app se minimiza(visualmente)
        Me.Enabled = False ' para que el padre no funcione mientras está el dialogo
        Dim thischildform As Point
        ' Centers the dialog, for example a 400-wide form at X 100 and a 200-wide about give X
        ' 200; a new About is shown, and the about argument only supplies its size.
        thischildform = New Point(Me.DesktopLocation.X + ((Me.Width - about.Width) / 2), Me.DesktopLocation.Y + ((Me.Height - about.Height) / 2))

        Dim x As New About
        x.DesktopLocation = thischildform
        x.Enabled = True
        x.Show()
    End Sub

    ''' <summary>
    ''' Fifty steps of 0.02 move opacity by 1 from o, so "-" from 1 ends near 0; any other character
    ''' leaves it at o.
    ''' </summary>
    Sub AnimateOpacity(ByVal s As Char, ByVal o As Double)

        Dim update As Double = o
        For i As Integer = 1 To 50
            Select Case s
                Case "-"
                    update -= 0.02
                Case "+"
                    update += 0.02
            End Select

            Me.Opacity = update
        Next
    End Sub
    Private Function subfldr(ByVal f As String)
        ' For Each reads subf once, so reassigning it below only sets what the recursive call
        ' walks; this loop finishes its own array. A folder that cannot be read is reported,
        ' and the walk goes on with the next one.
        For Each fold In subf
            Try
                files = System.IO.Directory.GetFiles(fold, "*.*")
                ' Each subfolder's files are added to the running total before its listing.
                all += files.Length
                ListFiles()
                subf = IO.Directory.GetDirectories(fold)
                subfldr(fold)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try
        Next
        ' Returns the files of the last folder read.
        Return files
    End Function
    Private Function savetxt()

        Dim file As String = My.User.Name
        slash = file.LastIndexOf("\")

        filename = file.Substring(slash + 1)
        If TextBox1.Text = "" Then
            MsgBox("Nothing to print")

        Else

            Try
                ' Overwrites any existing file, since the append flag is False.
                My.Computer.FileSystem.WriteAllText("c:\documents and settings\" & filename & "\desktop\FolderTree.txt", TextBox1.Text, False)
            Catch ex As Exception
                MsgBox(ex.Message & vbCrLf & "Saving to C:\..", MsgBoxStyle.Critical)
                ' If the root of C: also fails, the method returns before marking the save done.
                Try
                    My.Computer.FileSystem.WriteAllText("c:\FolderTree.txt", TextBox1.Text, False)
                Catch ex2 As Exception
                    MsgBox(ex2.Message, MsgBoxStyle.Critical)
                    Return 0
                End Try

            End Try
            Save_.Text = "OK!"
        End If
        Return 0

    End Function


End Class
