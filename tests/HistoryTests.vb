''' <summary>
''' Checks the history window against the database: two members and four stamps are inserted, the
''' window is opened from the main window's Button6, and its initial list, name search and per-day
''' aggregation are checked. The aggregated grid is then saved to a CSV file, and aggregating with
''' the name set to all is expected to be refused. After the window closes, the expected message
''' list and the saved file, read back as Shift-JIS, are compared.
''' </summary>
Public Class HistoryTests
    Private Shared Sub Stamp(id As String, name As String, type As String, time As Date)
        db_Query("INSERT INTO rireki_table(user_id,user_name,stamp_type,stamp_date,stamp_id) VALUES(@p0,@p1,@p2,@p3,'ID')", True, id, name, type, time)
    End Sub

    <Fact>
    Public Sub HistorySearchesAggregatesPerDayAndSavesCsv()
        Dim csv = Path.Combine(Path.GetTempPath(), "shutai-history.csv")
        ' Removing any earlier file makes the final read depend on this run's save; File.Delete
        ' does not throw when the file is absent.
        File.Delete(csv)
        Ui.Run(Sub()
                   Dim main = Ui.Main()
                   db_Query("INSERT INTO user_table(user_id,user_name,user_enable) VALUES('u1','山田',1),('u2','鈴木',1)", True)
                   Stamp("u1", "山田", "出勤", Today.AddDays(-1).AddHours(9))
                   Stamp("u1", "山田", "退勤", Today.AddDays(-1).AddHours(18))
                   Stamp("u2", "鈴木", "出勤", Today.AddHours(9))
                   Stamp("u2", "鈴木", "出勤", Today.AddDays(-6).AddHours(9))
                   Ui.OnOpen(Of maneg)(
                       Sub(f)
                           Dim grid = Function() CType(f.dgvKinmuList.DataSource, DataTable)
                           ' Four stamps were inserted but three rows are expected, so one of them
                           ' lies outside what the window lists when it opens.
                           Assert.Equal(3, grid().Rows.Count)
                           f.NAMECombo.Text = "山田"
                           f.SearchKinmu.PerformClick()
                           ' The name search is expected to leave only the first member's two
                           ' stamps.
                           Assert.Equal({"山田", "山田"}, grid().Rows.Cast(Of DataRow).Select(Function(r) r("名前")))

                           f.YData.Value = Today.AddDays(-1)
                           f.Button1.PerformClick()
                           Assert.Equal({"名前", "日付", "出勤", "退勤", "外出"}, grid().Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
                           Assert.Equal(2, grid().Rows.Count)
                           ' The aggregated date is compared as text in yyyy/MM/dd form.
                           Assert.Equal(Format(Today.AddDays(-1), "yyyy/MM/dd"), grid().Rows(0)("日付"))
                           Assert.Contains("18:00:00", grid().Rows(0)("退勤").ToString)
                           Assert.Equal(DBNull.Value, grid().Rows(1)("出勤"))

                           ' The target file is set before the click that saves the grid.
                           Ui.ChooseFile(csv)
                           f.SaveKinmu.PerformClick()
                           f.NAMECombo.Text = "すべて"
                           f.Button1.PerformClick()
                           f.Close()
                       End Sub)
                   main.Button6.PerformClick()
                   ' The expected order is the save confirmation first, then the refusal to
                   ' aggregate with the name set to all.
                   Assert.Equal({"保存しました", "名前がすべてでは集約できません"}, Ui.Messages)
               End Sub)
        Dim lines = File.ReadAllLines(csv, Text.Encoding.GetEncoding(932))
        Assert.Equal("""名前"",""日付"",""出勤"",""退勤"",""外出""", lines(0))
        ' The header plus the two aggregated rows gives three lines, and the header is fully
        ' quoted in the same form csv_field produces.
        Assert.Equal(3, lines.Length)
    End Sub
End Class
