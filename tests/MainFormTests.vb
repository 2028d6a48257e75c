<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The tests share process-wide state: USER32_DESKTOP, PATH, the current directory and
''' Application.OpenForms. The assembly attribute above makes them run one at a time so that this
''' state does not clash.
''' </summary>
Public Class MainFormTests

    ' Answers each message box that opens while Act runs, so that none stays open; returns their texts,
    ' which Mono's message box keeps in its field msgbox_text.
    Private Shared Function AnswerBoxes(Form As MainForm, Answer As Windows.Forms.DialogResult, Act As Action) As List(Of String)
        Dim Texts As New List(Of String)
        ' A Windows Forms timer ticks through the UI thread's message loop, so it still fires
        ' while Act is blocked inside a modal message box. A box is then answered within about 100
        ' ms.
        Using Answerer As New Windows.Forms.Timer With {.Interval = 100}
            AddHandler Answerer.Tick, Sub()
                                          ' ToList copies the open forms first, so closing boxes
                                          ' cannot alter the collection while it is being
                                          ' enumerated.
                                          For Each Box In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToList()
                                              ' Any open form other than the one under test is
                                              ' treated as a message box.
                                              If Box IsNot Form Then
                                                  Texts.Add(Box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Box))
                                                  ' Setting DialogResult on a modal form ends its
                                                  ' ShowDialog, so the form's MessageBox call returns
                                                  ' Answer.
                                                  Box.DialogResult = Answer
                                              End If
                                          Next
                                      End Sub
            Answerer.Start()
            ' Act runs synchronously on this thread. Leaving the Using block disposes the timer,
            ' so boxes opened by later calls are not answered.
            Act()
        End Using
        ' An empty list means Act showed no box, which CheckInputDataNeedsNameAndSex relies on.
        Return Texts
    End Function

    ' A desktop folder of its own for the user32 stand-in and getHardCopy.bat.
    Private Shared Function NewDesktop() As String
        ' A random name under the temp folder gives each test a fresh folder, so an ICOPY file or
        ' getHardCopy.log left by one test is never seen by another.
        Dim Desktop As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(Desktop)
        ' The variable is set for the whole process, so child processes started after this point
        ' inherit it too.
        Environment.SetEnvironmentVariable("USER32_DESKTOP", Desktop)
        Return Desktop
    End Function

    ' A form filled in as a user would before pressing OK, with the output list on Index.
    Private Shared Function FilledForm(Index As Integer) As MainForm
        Dim Form As New MainForm()
        Form.Show()
        Form.TextBoxName.Text = "Taro"
        Form.RadioButtonSexMas.Checked = True
        ' Index 0 is the printer entry, checked in StartsWithPrinterDropDownAndClock. The OK tests
        ' pair index 0 with -o0 and index 1 with -o1.
        Form.ComboBoxOutFile.SelectedIndex = Index
        Return Form
    End Function

    <Fact>
    Public Sub StartsWithPrinterDropDownAndClock()
        Using Form As New MainForm()
            Assert.Equal("INSTANTCOPY 連携サンプル", Form.Text)
            Assert.Equal(Windows.Forms.ComboBoxStyle.DropDownList, Form.ComboBoxOutFile.DropDownStyle)
            Assert.Equal(0, Form.ComboBoxOutFile.SelectedIndex)
            Assert.Equal("プリンタ", Form.ComboBoxOutFile.Text)
            Assert.Matches("^\d{4}/\d{2}/\d{2} \d{2}:\d{2}:\d{2}$", Form.LabelNowTime.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TimerRefreshesClockEverySecond()
        Using Form As New MainForm()
            ' The second of slack covers GetTime truncating to whole seconds. For example, at
            ' 12:00:00.700 Before is 11:59:59.700, and the formatted 12:00:00 still falls in
            ' range.
            Dim Before As DateTime = DateTime.Now.AddSeconds(-1)
            Dim Time = DateTime.ParseExact(Form.GetTime(), "yyyy/MM/dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
            Assert.InRange(Time, Before, DateTime.Now)
            Assert.True(Form.TimerGetNowTime.Enabled)
            Assert.Equal(1000, Form.TimerGetNowTime.Interval)
            Form.Show()
            ' Clearing the label and pumping messages until it is filled again shows that the
            ' timer itself rewrites it. DoEvents is needed because no message loop runs here, and
            ' the 3000 ms limit leaves room for one 1000 ms tick.
            Form.LabelNowTime.Text = ""
            Dim Watch = Diagnostics.Stopwatch.StartNew()
            While Form.LabelNowTime.Text = "" AndAlso Watch.ElapsedMilliseconds < 3000
                Windows.Forms.Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
            Assert.Matches("^\d{4}/\d{2}/\d{2} \d{2}:\d{2}:\d{2}$", Form.LabelNowTime.Text)
        End Using
    End Sub

    <Fact>
    Public Sub NameCounterShowsCountInThreeColours()
        Using Form As New MainForm()
            Assert.Equal(12, Form.TextBoxName.MaxLength)
            ' Each pair holds a character count and the colour the counter must show for it. The
            ' label reads the count over 12, for example "5/12".
            Dim Cases = {(4, Color.Black), (5, Color.Magenta), (8, Color.Magenta), (9, Color.Red)}
            For Each C In Cases
                Form.TextBoxName.Text = New String("あ"c, C.Item1)
                Assert.Equal(C.Item1 & "/12", Form.LabelCountName.Text)
                Assert.Equal(C.Item2, Form.LabelCountName.ForeColor)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub CheckInputDataNeedsNameAndSex()
        Using Form = FilledForm(0)
            Dim Missing = {"名前と性別の項目を入力してください。"}
            ' A filled form passes without a box. A name of only spaces and an unchecked sex
            ' button each fail with the same single message.
            Assert.Empty(AnswerBoxes(Form, Windows.Forms.DialogResult.OK, Sub() Assert.True(Form.CheckInputData())))
            Form.TextBoxName.Text = "  "
            Assert.Equal(Missing, AnswerBoxes(Form, Windows.Forms.DialogResult.OK, Sub() Assert.False(Form.CheckInputData())))
            Form.TextBoxName.Text = "Taro"
            Form.RadioButtonSexMas.Checked = False
            Assert.Equal(Missing, AnswerBoxes(Form, Windows.Forms.DialogResult.OK, Sub() Assert.False(Form.CheckInputData())))
        End Using
    End Sub

    <Fact>
    Public Sub OkSendsImageFileCommandToIcopyWindow()
        ' An empty file named ICOPY in the desktop folder stands for the window being present, and
        ' the command text later found in it is checked.
        Dim Window As String = IO.Path.Combine(NewDesktop(), "ICOPY")
        IO.File.WriteAllText(Window, "")
        Using Form = FilledForm(1)
            Assert.Equal({"イメージファイルに出力してもよろしいでしょうか？"},
                         AnswerBoxes(Form, Windows.Forms.DialogResult.No, Sub() Form.ButtonOutOk.PerformClick()))
            ' Answering No leaves the file empty, so nothing is sent before confirmation.
            Assert.Equal("", IO.File.ReadAllText(Window))
            Assert.Single(AnswerBoxes(Form, Windows.Forms.DialogResult.Yes, Sub() Form.ButtonOutOk.PerformClick()))
        End Using
        ' The command ends in a space and a null character, unlike the logged batch command in the
        ' next test, which ends in a line feed.
        Assert.Equal("copy -t1 -o1 " & vbNullChar, IO.File.ReadAllText(Window))
    End Sub

    <Fact>
    Public Sub OkRunsGetHardCopyBatWithoutIcopyWindow()
        ' No ICOPY file is created here, so the form goes the getHardCopy.bat way.
        Dim Log As String = IO.Path.Combine(NewDesktop(), "getHardCopy.log")
        Using Form = FilledForm(0)
            Assert.Single(AnswerBoxes(Form, Windows.Forms.DialogResult.Yes, Sub() Form.ButtonOutOk.PerformClick()))
        End Using
        Dim Watch = Diagnostics.Stopwatch.StartNew()
        ' The batch runs as a separate process, so the log is polled for up to 5 seconds until it
        ' has content.
        While (Not IO.File.Exists(Log) OrElse IO.File.ReadAllText(Log) = "") AndAlso Watch.ElapsedMilliseconds < 5000
            Threading.Thread.Sleep(50)
        End While
        Assert.Equal("copy -t1 -o0" & vbLf, IO.File.ReadAllText(Log))
    End Sub

    <Fact>
    Public Sub OkWarnsWhenGetHardCopyBatIsMissing()
        Dim Path As String = Environment.GetEnvironmentVariable("PATH")
        Dim Log As String = IO.Path.Combine(NewDesktop(), "getHardCopy.log")
        ' Narrowing PATH to /usr/bin:/bin is what makes the call fail in this test. Finally
        ' restores PATH even when an assertion throws.
        Environment.SetEnvironmentVariable("PATH", "/usr/bin:/bin")
        Try
            Using Form = FilledForm(0)
                Dim Texts = AnswerBoxes(Form, Windows.Forms.DialogResult.Yes, Sub() Form.ButtonOutOk.PerformClick())
                ' The first box is the confirmation, and the second is the failure message.
                Assert.Equal(2, Texts.Count)
                Assert.StartsWith("getHardCopy.batの呼び出しに失敗しました。", Texts(1))
            End Using
        Finally
            Environment.SetEnvironmentVariable("PATH", Path)
        End Try
        ' A missing log shows the batch never ran.
        Assert.False(IO.File.Exists(Log))
    End Sub

    <Fact>
    Public Sub HelpOpensReadmeInNotepad()
        Dim Folder As String = Environment.CurrentDirectory
        ' The relative path "readme.txt" resolves against the current directory, so it is pointed
        ' at the program folder and restored in Finally.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Try
            Assert.True(IO.File.Exists("readme.txt"))
            Using Form As New MainForm()
                Form.Show()
                ' The test passes as long as the click raises no exception. The window it opens is
                ' not checked.
                Form.ButtonHelp.PerformClick()
            End Using
        Finally
            Environment.CurrentDirectory = Folder
        End Try
    End Sub

End Class
