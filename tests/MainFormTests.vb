<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class MainFormTests

    <Fact>
    Public Sub StartsWithPrinterDropDownAndClock()
        Using Form As New MainForm()
            Assert.Equal("INSTANTCOPY 連携サンプル", Form.Text)
            Assert.Equal(System.Windows.Forms.ComboBoxStyle.DropDownList, Form.ComboBoxOutFile.DropDownStyle)
            Assert.Equal(0, Form.ComboBoxOutFile.SelectedIndex)
            Assert.Equal("プリンタ", Form.ComboBoxOutFile.Text)
            Assert.Matches("^\d{4}/\d{2}/\d{2} \d{2}:\d{2}:\d{2}$", Form.LabelNowTime.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TimerRefreshesClockEverySecond()
        Using Form As New MainForm()
            Dim Before As DateTime = DateTime.Now
            Assert.Equal(Before.ToString("yyyy/MM/dd HH:mm:ss"), Form.GetTime())
            Assert.True(Form.TimerGetNowTime.Enabled)
            Assert.Equal(1000, Form.TimerGetNowTime.Interval)
            Form.Show()
            Form.LabelNowTime.Text = ""
            Dim Watch = Diagnostics.Stopwatch.StartNew()
            While Form.LabelNowTime.Text = "" AndAlso Watch.ElapsedMilliseconds < 3000
                System.Windows.Forms.Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
            Assert.Matches("^\d{4}/\d{2}/\d{2} \d{2}:\d{2}:\d{2}$", Form.LabelNowTime.Text)
        End Using
    End Sub

    <Fact>
    Public Sub NameCounterShowsCountInThreeColours()
        Using Form As New MainForm()
            Assert.Equal(12, Form.TextBoxName.MaxLength)
            Dim Cases = {(4, Color.Black), (5, Color.Magenta), (8, Color.Magenta), (9, Color.Red)}
            For Each C In Cases
                Form.TextBoxName.Text = New String("あ"c, C.Item1)
                Assert.Equal(C.Item1 & "/12", Form.LabelCountName.Text)
                Assert.Equal(C.Item2, Form.LabelCountName.ForeColor)
            Next
        End Using
    End Sub

End Class
