' Scans a folder tree, sorts every file into Windows, MAC or Unix line-ending format, and lets the
' user filter, copy or export the result. A scan fills the master table dt and the report text
' strshow through the recursive GetFileNum and chkfileformat. showdata then copies the rows that
' match the checked formats into dtshow, which is bound to the grid. dt and dtshow get their
' columns in MainForm_Load, before any scan can add rows. The CSV export writes dtshow, so it
' holds only the filtered rows.
Option Explicit On
Imports System.IO

Public Class MainForm
    Private fileNum As Integer = 0
    ''' <summary>
    ''' Holds one row per scanned file, with columns Path and FileFormat; the grid never binds to it
    ''' directly.
    ''' </summary>
    Private dt As DataTable = New DataTable
    ''' <summary>
    ''' Holds the filtered copy of dt that the grid shows and the export writes.
    ''' </summary>
    Private dtshow As DataTable = New DataTable
    Private dtWin As DataTable = New DataTable
    Private dtMAC As DataTable = New DataTable
    Private dtUnix As DataTable = New DataTable


    ''' <summary>
    ''' Builds up one "path, format" line per scanned file, each ending in CRLF, whatever the
    ''' checkbox filter.
    ''' </summary>
    Private strshow As String = ""
    Private strshowWin As String = ""
    Private strshowMac As String = ""
    Private strshowUnix As String = ""


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Clears the report text and the master table first, so a new scan does not add to the
        ' rows of the last one.
        strshow = ""
        strshowWin = ""
        strshowMac = ""
        strshowUnix = ""
        dt.Rows.Clear()
        GetFileNum(TextBox1.Text)
        TextBox2.Text = strshow
        ' Runs after the scan, so the grid is rebuilt from the new rows under the current checkbox
        ' filter.
        showdata()
    End Sub


    Public Sub showdata()
        ' Unbinds the grid before dtshow is cleared and refilled; if dt is empty the method
        ' returns here and the grid stays blank.
        DataGridView1.DataSource = Nothing
        dtshow.Rows.Clear()
        If dt.Rows.Count <= 0 Then
            Return
        End If
        ' Filters with the expression from getDtWhere; "1=1" matches every row.
        Dim dr() As DataRow = dt.Select(getDtWhere)
        Dim drshow As DataRow
        For Each d As DataRow In dr
            drshow = dtshow.NewRow
            drshow("FileFormat") = d("FileFormat")
            drshow("Path") = d("Path")

            dtshow.Rows.Add(drshow)
        Next
        DataGridView1.DataSource = dtshow
        DataGridView1.Refresh()

    End Sub


    ''' <summary>
    ''' Builds a DataTable.Select filter from the three checkboxes. With boxes 1 and 3 checked it
    ''' returns "FileFormat in ('Windows Format','Unix Format')". With none checked it returns
    ''' "1=1", so no box checked shows every file, the same as all three checked.
    ''' </summary>
    Public Function getDtWhere() As String
        Try
            Dim retstr As String = "1=1"
            Dim tmpstr As String = ""
            If CheckBox1.Checked Then
                tmpstr = "'Windows Format'"
            End If
            If CheckBox2.Checked Then
                If tmpstr.Equals("") Then
                    tmpstr = "'MAC Format'"
                Else
                    tmpstr += ",'MAC Format'"
                End If
            End If
            If CheckBox3.Checked Then
                If tmpstr.Equals("") Then
                    tmpstr = "'Unix Format'"
                Else
                    tmpstr += ",'Unix Format'"
                End If
            End If
            If tmpstr.Equals("") Then
                retstr = "1=1"
            Else
                retstr = "FileFormat in (" + tmpstr + ")"
            End If
            Return retstr
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            Return "1=1"
        End Try

    End Function


    ''' <summary>
    ''' Walks srcPath depth first, recursing into subfolders and classifying each file. An
    ''' exception, for example from an unreadable folder or file, is shown in a message box and ends
    ''' the loop for that folder only; outer folders carry on.
    ''' </summary>
    Public Function GetFileNum(ByVal srcPath As String) As Integer
        Try
            Dim fileList() As String = Directory.GetFileSystemEntries(srcPath)
            Dim file As String
            For Each file In fileList
                If Directory.Exists(file) Then
                    GetFileNum(file)
                Else
                    chkfileformat(file)
                    fileNum += 1
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
        Return fileNum
    End Function
    ''' <summary>
    ''' Reads the whole file as text and checks it for line endings in priority order. Any CRLF
    ''' makes it Windows, so "a\rb\r\nc" is Windows. Otherwise any lone CR makes it MAC. Everything
    ''' else is Unix, including empty files and files with no line break at all.
    ''' </summary>
    Public Sub chkfileformat(ByVal srcfile As String)
        Dim sr As StreamReader = File.OpenText(srcfile)

        Dim totalStr As String = sr.ReadToEnd()
        Dim dr As DataRow = dt.NewRow()
        dr("Path") = srcfile
        If totalStr.IndexOf(vbCrLf) >= 0 Then
            strshow += srcfile + ", Windows Format" + vbCrLf
            strshowWin += srcfile + ", Windows Format" + vbCrLf
            dr("FileFormat") = "Windows Format"
        ElseIf totalStr.IndexOf(vbCr) >= 0 Then
            strshow += srcfile + ", MAC Format" + vbCrLf
            strshowMac += srcfile + ", MAC Format" + vbCrLf
            dr("FileFormat") = "MAC Format"
        Else
            strshow += srcfile + ", Unix Format" + vbCrLf
            strshowUnix += srcfile + ", Unix Format" + vbCrLf
            dr("FileFormat") = "Unix Format"
        End If
        sr.Close()
        dt.Rows.Add(dr)
    End Sub

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The columns must exist before chkfileformat and showdata index rows by name. The order
        ' in dtshow, Path then FileFormat, fixes the CSV column order.
        dt.Columns.Add("Path", GetType(System.String))
        dt.Columns.Add("FileFormat", GetType(System.String))
        dtshow.Columns.Add("Path", GetType(System.String))
        dtshow.Columns.Add("FileFormat", GetType(System.String))

    End Sub

    ''' <summary>
    ''' Draws each row's 1-based number in the row header, 20 px right and 4 px down from the row's
    ''' corner.
    ''' </summary>
    Private Sub DataGridView1_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles DataGridView1.RowPostPaint
        Dim brush As System.Drawing.SolidBrush
        brush = New SolidBrush(DataGridView1.RowHeadersDefaultCellStyle.ForeColor)
        e.Graphics.DrawString((e.RowIndex + 1).ToString(System.Globalization.CultureInfo.CurrentUICulture), DataGridView1.DefaultCellStyle.Font, brush, e.RowBounds.Location.X + 20, e.RowBounds.Location.Y + 4)
        brush.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Copies the full scan report, not just the rows the grid shows.
        Clipboard.SetText(strshow)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The default name carries the date as yyyyMMdd, then the time as hour without a leading
        ' zero, minutes and seconds.
        Dim strExportFileName As String = "File Format List " + Format(Now, "yyyyMMdd") + "_" + Format(Now, "Hmmss") + ".csv"
        sfdExportFile.FileName = strExportFileName
        sfdExportFile.Filter = "*.csv|"
        ' The save dialog can change the process's current directory, so the directory is saved
        ' here and restored on both cancel and finish.
        currentProjectPath = My.Computer.FileSystem.CurrentDirectory

        If sfdExportFile.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            My.Computer.FileSystem.CurrentDirectory = currentProjectPath

            Return
        End If
        strExportFileName = sfdExportFile.FileName
        Dim bExportSuccess As Boolean = False
        dtshow.TableName = "File Format List"

        Try
            ' Exports dtshow, so only the rows that pass the current checkbox filter are written.
            bExportSuccess = GenerateCsvFile(dtshow, strExportFileName)
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            My.Computer.FileSystem.CurrentDirectory = currentProjectPath
        End Try

    End Sub


    ''' <summary>
    ''' Writes the table as CSV, with every header and value in double quotes and separated by
    ''' commas. It overwrites fileName using UTF-8 encoding. It returns False for a Nothing table or
    ''' a table with no columns, and True once the header is written, even if there are no rows.
    ''' Errors are rethrown after the Finally block closes the writer.
    ''' </summary>
    Public Function GenerateCsvFile(ByVal dtExport As DataTable, ByVal fileName As String) As Boolean

        Dim bResult As Boolean = False

        If dtExport Is Nothing Then

            Return bResult

        End If

        Dim writer As IO.TextWriter = Nothing

        Try

            Dim totalRowsCount As Integer = dtExport.Rows.Count

            Dim totalColumnsCount As Integer = dtExport.Columns.Count

            Dim dcColumn As DataColumn = Nothing

            Dim drRow As DataRow = Nothing

            Dim strColumnContent As String = String.Empty

            Dim strRowContent As String = String.Empty


            writer = New IO.StreamWriter(fileName, False, System.Text.Encoding.UTF8)


            'column headers

            If totalColumnsCount > 0 Then


                For Each dcColumn In dtExport.Columns

                    strColumnContent += ControlChars.Quote + dcColumn.ColumnName + ControlChars.Quote + ","

                Next

                ' Drops the trailing comma; a column is known to exist here, so the string is
                ' never empty. For Path and FileFormat this gives "Path","FileFormat".
                strColumnContent = strColumnContent.Substring(0, strColumnContent.Length - 1)

                writer.WriteLine(strColumnContent)


                If totalRowsCount > 0 Then

                    'data

                    For Each drRow In dtExport.Rows

                        strRowContent = String.Empty

                        For Each dcColumn In dtExport.Columns

                            ' Looks up each value by column name, so the values come out in the
                            ' same order as the header.
                            strRowContent &= ControlChars.Quote & drRow(dcColumn.ColumnName) & ControlChars.Quote & ","

                        Next

                        strRowContent = strRowContent.Substring(0, strRowContent.Length - 1)

                        writer.WriteLine(strRowContent)

                    Next

                End If

                bResult = True

            End If

        Catch ex As Exception
            Throw ex

        Finally

            If writer IsNot Nothing Then

                writer.Close()

            End If

        End Try

        Return bResult

    End Function


    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Each checkbox change re-filters dt straight away, with no rescan.
        showdata()
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        showdata()
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        showdata()
    End Sub

    ''' <summary>
    ''' Holds the working directory from before the save dialog, so Button3_Click can put it back.
    ''' </summary>
    Private currentProjectPath As String = ""

    Private Sub MainForm_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd

    End Sub

    Private Sub MainForm_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Gives the path column whatever width the format column and a 60 px margin leave free, but no less than its minimum width.
        DataGridView1.Columns(0).Width = Math.Max(DataGridView1.Columns(0).MinimumWidth, Me.Width - DataGridView1.Columns(1).Width - 60)
    End Sub
End Class
