' Shows the tab-separated history.txt, found relative to the current working directory, in a grid
' and writes the grid back to it. Loading adds one row per line, and the button rebuilds the whole
' file from the first four cells of every row.
Imports System.IO

Public Class Form2

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DataGridView1.Rows.Clear()
        Dim dest As String = "history.txt"

        If File.Exists(dest) Then
            Dim objReader As New System.IO.StreamReader(dest)
            Dim allRows() As String
            Dim lineRow() As String

            Dim strFileText As String = objReader.ReadToEnd

            ' Splits on the whole CRLF; the last line break and blank lines add no row.
            allRows = strFileText.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)

            For i = 0 To allRows.Count - 1
                ' Each tab-separated field fills the next column in order.
                lineRow = allRows(i).Split(vbTab)
                DataGridView1.Rows.Add(lineRow)
            Next

            objReader.Close()
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If (MsgBox("Are you sure do you want to overwrite the History file with the current shown values?", _
             MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then

            Dim temp As String
            Dim writeString As String

            writeString = ""
            For i = 0 To DataGridView1.RowCount - 1
                temp = Trim(DataGridView1.Rows(i).Cells(0).Value) & vbTab & Trim(DataGridView1.Rows(i).Cells(1).Value) &
                                 vbTab & Trim(DataGridView1.Rows(i).Cells(2).Value) & vbTab & Trim(DataGridView1.Rows(i).Cells(3).Value) & vbCrLf
                ' Three tabs plus CRLF make 5 characters, so a row is kept only if its trimmed
                ' cells hold at least 2 characters in total; a blank row gives 5 and one holding
                ' just "A" gives 6, and both are dropped.
                If (temp.Count > 6) Then
                    writeString = writeString & temp
                End If

            Next

            Dim dest As String = "history.txt"
            ' False replaces the old contents, so rows skipped above disappear from the file.
            Dim writer As New StreamWriter(dest, False)
            writer.Write(writeString)
            writer.Close()
        End If
    End Sub
End Class
