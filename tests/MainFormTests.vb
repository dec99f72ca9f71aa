''' <summary>
''' Drives MainForm through its own controls, much as a user would. Each check test builds a fresh
''' temp folder of text files with different line endings, puts the path in TextBox1 and clicks
''' Button1. It then reads the grid back as sorted "name: format" strings, so the results don't
''' depend on the random folder path or on row order.
''' </summary>
Public Class MainFormTests

    ' A folder with a subfolder, holding one file of each format; returns its path.
    Private Shared Function MakeFolder() As String
        Dim root As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Path.Combine(root, "sub"))
        ' win.txt ends in a bare LF after a CRLF and is still expected as Windows, so one CRLF is
        ' enough to decide the format.
        File.WriteAllText(Path.Combine(root, "win.txt"), "a" & vbCrLf & "b" & vbLf)
        File.WriteAllText(Path.Combine(root, "mac.txt"), "a" & vbCr & "b")
        File.WriteAllText(Path.Combine(root, "sub", "unix.txt"), "a" & vbLf & "b")
        ' The empty file is expected as Unix Format, so a file with no line break at all falls to
        ' Unix.
        File.WriteAllText(Path.Combine(root, "sub", "empty.txt"), "")
        Return root
    End Function

    Private Shared Function CheckFolder(ByVal folder As String) As MainForm
        Dim form As New MainForm
        form.Show()
        form.TextBox1.Text = folder
        form.Button1.PerformClick()
        Return form
    End Function

    ' The grid's rows, less its new-row line, as "name: format", sorted.
    Private Shared Function GridRows(ByVal form As MainForm) As String()
        Dim rows As New List(Of String)
        For Each row As DataGridViewRow In form.DataGridView1.Rows
            If Not row.IsNewRow Then
                ' Column 0 holds the full path; keeping only the file name lets the rows match
                ' fixed strings.
                rows.Add(Path.GetFileName(row.Cells(0).Value.ToString()) & ": " & row.Cells(1).Value.ToString())
            End If
        Next
        rows.Sort(StringComparer.Ordinal)
        Return rows.ToArray()
    End Function

    Private Shared ReadOnly AllRows As String() = {"empty.txt: Unix Format", "mac.txt: MAC Format", "unix.txt: Unix Format", "win.txt: Windows Format"}

    <Fact>
    Public Sub CheckListsEveryFileWithItsFormatAndStartsAfresh()
        Using form As MainForm = CheckFolder(MakeFolder())
            Assert.Equal(AllRows, GridRows(form))
            ' Checking a second time must rebuild the grid, not add to it, or each row would
            ' appear twice.
            form.Button1.PerformClick()
            Assert.Equal(AllRows, GridRows(form))
        End Using
    End Sub

    <Fact>
    Public Sub FilterBoxesShowTheTickedFormatsOnly()
        Using form As MainForm = CheckFolder(MakeFolder())
            form.CheckBox1.Checked = False
            Assert.Equal({"empty.txt: Unix Format", "mac.txt: MAC Format", "unix.txt: Unix Format"}, GridRows(form))
            form.CheckBox1.Checked = True
            Assert.Equal(AllRows, GridRows(form))
            form.CheckBox2.Checked = False
            Assert.Equal({"empty.txt: Unix Format", "unix.txt: Unix Format", "win.txt: Windows Format"}, GridRows(form))
            ' With all three boxes cleared, every row is expected, so an empty filter shows
            ' everything.
            form.CheckBox1.Checked = False
            form.CheckBox3.Checked = False
            Assert.Equal(AllRows, GridRows(form))
        End Using
    End Sub

    <Fact>
    Public Sub ExportWritesTheShownRowsAsQuotedCsv()
        Using form As MainForm = CheckFolder(MakeFolder())
            form.CheckBox2.Checked = False
            form.CheckBox3.Checked = False
            Dim csv As String = Path.GetTempFileName()
            ' Only CheckBox1 is ticked here, so the bound table is expected to hold just the
            ' Windows row.
            Assert.True(form.GenerateCsvFile(CType(form.DataGridView1.DataSource, DataTable), csv))
            ' Row 0 is the only shown row, and it supplies the full path the CSV must quote.
            Dim winFile As String = form.DataGridView1.Rows(0).Cells(0).Value.ToString()
            Assert.Equal({"""Path"",""FileFormat""", """" & winFile & """,""Windows Format"""}, File.ReadAllLines(csv, System.Text.Encoding.UTF8))
        End Using
    End Sub

    <Fact>
    Public Sub ResizeGivesThePathColumnTheFreeWidth()
        Using form As New MainForm
            form.Show()
            form.Width = 1500
            ' The path column is expected to take the form width, less the format column and a
            ' 60-pixel margin.
            Assert.Equal(form.Width - form.DataGridView1.Columns(1).Width - 60, form.DataGridView1.Columns(0).Width)
            form.Width = 300
            Assert.Equal(form.DataGridView1.Columns(0).MinimumWidth, form.DataGridView1.Columns(0).Width)
        End Using
    End Sub

    <Fact>
    Public Sub RulesCrlfWinsOverCrAndNoTableExportsNothing()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        ' A bare CR comes before the CRLF, and the file must still count as Windows.
        File.WriteAllText(Path.Combine(folder, "mixed.txt"), "a" & vbCr & "b" & vbCrLf & "c")
        Using form As MainForm = CheckFolder(folder)
            Assert.Equal({"mixed.txt: Windows Format"}, GridRows(form))
            Assert.False(form.GenerateCsvFile(Nothing, Path.Combine(folder, "none.csv")))
            Assert.False(File.Exists(Path.Combine(folder, "none.csv")))
        End Using
    End Sub

End Class
