' Saving a run, the History dialog and overwriting the history.
Public Class HistoryTests
    Inherits FormTest

    ''' <summary>
    ''' Each line holds left name, left time, right name and right time, separated by tabs and ended
    ''' by CRLF.
    ''' </summary>
    Private Const Runs As String = "Anna" & vbTab & "1.000" & vbTab & "Bob" & vbTab & "2.000" & vbCrLf &
                                   "Cleo" & vbTab & "3.000" & vbTab & "Dan" & vbTab & "4.000" & vbCrLf &
                                   "Eva" & vbTab & "5.000" & vbTab & "Finn" & vbTab & "6.000" & vbCrLf

    ''' <summary>
    ''' Opens the History dialog with SHOW HISTORY, runs the action on it, closes it and returns
    ''' the rows that it listed, their cells joined by tabs.
    ''' </summary>
    Private Function ShowHistory(Optional ByVal action As Action(Of Form2) = Nothing) As List(Of String)
        Dim rows As New List(Of String)
        ' The timer's action fills rows and closes the dialog while the SHOW HISTORY click is
        ' still running, so rows is complete when returned.
        WhenShown(Function(shown) TypeOf shown Is Form2,
                  Sub(history)
                      Dim grid As DataGridView = CType(history, Form2).DataGridView1
                      For Each row As DataGridViewRow In grid.Rows
                          ' The cell values are joined by tabs, so a row compares equal to a file
                          ' line without its CRLF.
                          rows.Add(String.Join(vbTab, row.Cells.Cast(Of DataGridViewCell)().Select(Function(cell) cell.Value)))
                      Next
                      If action IsNot Nothing Then action(CType(history, Form2))
                      history.Close()
                  End Sub)
        form.showHistory.PerformClick()
        Return rows
    End Function

    <Fact>
    Public Sub SaveWritesOneCrLfLineARunAndNotTheSameTwice()
        form.leftName.Text = "Anna"
        form.saveRun.PerformClick()
        form.saveRun.PerformClick()
        form.leftName.Text = "Cleo"
        form.saveRun.PerformClick()
        ' No state was shown, so both times are "-", and the empty right name leaves nothing
        ' between two tabs. A second save with the same name adds no line.
        Assert.Equal("Anna" & vbTab & "-" & vbTab & vbTab & "-" & vbCrLf & "Cleo" & vbTab & "-" & vbTab & vbTab & "-" & vbCrLf,
                     IO.File.ReadAllText("history.txt"))
    End Sub

    <Fact>
    Public Sub HistoryListsARowASavedRunAndNoneWithoutAFile()
        IO.File.WriteAllText("history.txt", Runs)
        ' Splitting drops the empty entry after the final CRLF, leaving three expected rows.
        Assert.Equal(Runs.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries), ShowHistory())
        IO.File.Delete("history.txt")
        ' Without history.txt the dialog still opens, with an empty grid.
        Assert.Empty(ShowHistory())
    End Sub

    <Fact>
    Public Sub OverwriteWritesTheRowsShownOnYesOnly()
        IO.File.WriteAllText("history.txt", Runs)
        Dim deleteSecondRowAndOverwrite =
            Sub(history As Form2)
                ' Row 1 is the Cleo and Dan run. Button1 asks for confirmation, which the
                ' scheduled Answer gives.
                history.DataGridView1.Rows.RemoveAt(1)
                history.Button1.PerformClick()
            End Sub
        Answer("No")
        ShowHistory(deleteSecondRowAndOverwrite)
        ' Answering No leaves the file exactly as written.
        Assert.Equal(Runs, IO.File.ReadAllText("history.txt"))
        Answer("Yes")
        ShowHistory(deleteSecondRowAndOverwrite)
        ' On Yes the file holds only the rows still in the grid, each still ending in CRLF.
        Assert.Equal(Runs.Replace("Cleo" & vbTab & "3.000" & vbTab & "Dan" & vbTab & "4.000" & vbCrLf, ""),
                     IO.File.ReadAllText("history.txt"))
    End Sub
End Class
