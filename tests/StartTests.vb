''' <summary>
''' Checks the main window just after start: the clock has left 00:00:00, the date label shows
''' today, a version label is shown, and the three stamp type buttons appear with the first in Navy.
''' No message box may appear.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub MainWindowStartsWithClockVersionAndStampTypes()
        Ui.Run(Sub()
                   Dim main = Ui.Main()
                   Ui.WaitFor(Function() main.timer_Label.Text <> "00:00:00")
                   Assert.Equal(Format(Now, "yyyy年MM月dd日"), main.hiduke_Label.Text)
                   Assert.Matches("^ver\d+\.\d+", main.ver.Text)
                   Dim buttons = main.bottuntypelist.Controls.Cast(Of Control).ToList()
                   Assert.Equal({"出勤", "退勤", "外出"}, buttons.Select(Function(b) b.Text))
                   Assert.Equal(Drawing.Color.Navy, buttons(0).BackColor)
                   Assert.Equal("出勤", main.toriger_label.Text)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub
End Class
