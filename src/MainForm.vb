''' <summary>
''' Collects a name and a sex choice, shows a live clock, and on confirmation hands the chosen
''' output type's index to an ICopyProcess instance held for the form's lifetime. The output button
''' runs CheckInputData first, then a Yes/No prompt, and only then calls GetHardCopyByIcopy, while a
''' timer refreshes the clock label and the name box drives a character counter.
''' </summary>
Public Class MainForm

    Dim CICopy As New ICopyProcess
    '0=プリンタ1=イメージファイル
	Dim SOutHardCopyType() As String = {"プリンタ", "イメージファイル"}

    Public Sub New()
        InitializeComponent()

        '現在時刻の取得とラベルへの設定
        LabelNowTime.Text = GetTime()


        'コンボボックスの初期設定を書き込む
        ComboBoxOutFile.DropDownStyle = ComboBoxStyle.DropDownList
        ' Needs the combo box to already hold at least one item, or setting index 0 throws;
        ' DropDownList keeps Text equal to a listed item, which the confirmation prompt quotes.
        ComboBoxOutFile.SelectedIndex = 0
    End Sub

    '出力ボタンが押されたら、GetHardCopyByIcopyを呼ぶ
    Private Sub ButtonOutOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOutOk.Click
        If CheckInputData() Then
            If MsgBox(ComboBoxOutFile.Text & "に出力してもよろしいでしょうか？", MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                CICopy.GetHardCopyByIcopy(ComboBoxOutFile.SelectedIndex)
            End If
        End If
    End Sub

    Private Sub ButtonHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHelp.Click
        Process.Start("notepad.exe", "readme.txt")
    End Sub

    Private Sub TextBoxName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxName.TextChanged
        Dim i As Integer = TextBoxName.Text.Count
        ' Text length in characters picks the colour: 0 to 4 black, 5 to 8 magenta, 9 or more red,
        ' so 7 characters show a magenta 7/12; the 12 is only displayed and not enforced.
        If i < 5 Then
            LabelCountName.ForeColor = Color.Black
        ElseIf i < 9 Then
            LabelCountName.ForeColor = Color.Magenta
        Else
            LabelCountName.ForeColor = Color.Red
        End If
        LabelCountName.Text = i.ToString & "/12"
    End Sub

    '現在時間をstring型で返す
    Public Function GetTime() As String
        GetTime = DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss")
    End Function

    '1秒置きにタイマーでGetTimeを実行
    Private Sub TimerGetNowTime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerGetNowTime.Tick
        LabelNowTime.Text = GetTime()
    End Sub

    '入力漏れがあればエラー
    Public Function CheckInputData()
        ' The two radio buttons compare equal when neither is checked, so that case counts as
        ' missing input, and names of only whitespace are rejected too.
        If String.IsNullOrWhiteSpace(TextBoxName.Text) Or RadioButtonSexMas.Checked = RadioButtonSexFem.Checked Then
            MsgBox("名前と性別の項目を入力してください。", MsgBoxStyle.Critical, Me.Text)
            CheckInputData = False
        Else
            CheckInputData = True
        End If
    End Function


End Class
