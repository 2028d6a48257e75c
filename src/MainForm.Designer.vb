<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBoxInputForm = New System.Windows.Forms.GroupBox()
        Me.LabelOutFile = New System.Windows.Forms.Label()
        Me.ComboBoxOutFile = New System.Windows.Forms.ComboBox()
        Me.LabelCountName = New System.Windows.Forms.Label()
        Me.TextBoxNote = New System.Windows.Forms.TextBox()
        Me.RadioButtonSexFem = New System.Windows.Forms.RadioButton()
        Me.RadioButtonSexMas = New System.Windows.Forms.RadioButton()
        Me.TextBoxName = New System.Windows.Forms.TextBox()
        Me.LabelNote = New System.Windows.Forms.Label()
        Me.LabelSex = New System.Windows.Forms.Label()
        Me.LabelName = New System.Windows.Forms.Label()
        Me.LabelNowTime = New System.Windows.Forms.Label()
        Me.TimerGetNowTime = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonOutOk = New System.Windows.Forms.Button()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.GroupBoxInputForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxInputForm
        '
        Me.GroupBoxInputForm.Controls.Add(Me.LabelOutFile)
        Me.GroupBoxInputForm.Controls.Add(Me.ComboBoxOutFile)
        Me.GroupBoxInputForm.Controls.Add(Me.LabelCountName)
        Me.GroupBoxInputForm.Controls.Add(Me.TextBoxNote)
        Me.GroupBoxInputForm.Controls.Add(Me.RadioButtonSexFem)
        Me.GroupBoxInputForm.Controls.Add(Me.RadioButtonSexMas)
        Me.GroupBoxInputForm.Controls.Add(Me.TextBoxName)
        Me.GroupBoxInputForm.Controls.Add(Me.LabelNote)
        Me.GroupBoxInputForm.Controls.Add(Me.LabelSex)
        Me.GroupBoxInputForm.Controls.Add(Me.LabelName)
        Me.GroupBoxInputForm.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBoxInputForm.Location = New System.Drawing.Point(19, 42)
        Me.GroupBoxInputForm.Name = "GroupBoxInputForm"
        Me.GroupBoxInputForm.Size = New System.Drawing.Size(481, 246)
        Me.GroupBoxInputForm.TabIndex = 8
        Me.GroupBoxInputForm.TabStop = False
        Me.GroupBoxInputForm.Text = "サンプル入力フォーム"
        '
        'LabelOutFile
        '
        Me.LabelOutFile.AutoSize = True
        Me.LabelOutFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabelOutFile.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelOutFile.Location = New System.Drawing.Point(34, 206)
        Me.LabelOutFile.Name = "LabelOutFile"
        Me.LabelOutFile.Size = New System.Drawing.Size(59, 16)
        Me.LabelOutFile.TabIndex = 13
        Me.LabelOutFile.Text = "出力先"
        '
        'ComboBoxOutFile
        '
        Me.ComboBoxOutFile.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxOutFile.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBoxOutFile.FormattingEnabled = True
        Me.ComboBoxOutFile.Items.AddRange(New Object() {"プリンタ", "イメージファイル"})
        Me.ComboBoxOutFile.Location = New System.Drawing.Point(99, 203)
        Me.ComboBoxOutFile.Name = "ComboBoxOutFile"
        Me.ComboBoxOutFile.Size = New System.Drawing.Size(171, 24)
        Me.ComboBoxOutFile.TabIndex = 11
        '
        'LabelCountName
        '
        Me.LabelCountName.AutoSize = True
        Me.LabelCountName.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCountName.Location = New System.Drawing.Point(276, 37)
        Me.LabelCountName.Name = "LabelCountName"
        Me.LabelCountName.Size = New System.Drawing.Size(44, 16)
        Me.LabelCountName.TabIndex = 7
        Me.LabelCountName.Text = "0/12"
        '
        'TextBoxNote
        '
        Me.TextBoxNote.Font = New System.Drawing.Font("MS UI Gothic", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxNote.Location = New System.Drawing.Point(99, 112)
        Me.TextBoxNote.MaxLength = 32
        Me.TextBoxNote.Multiline = True
        Me.TextBoxNote.Name = "TextBoxNote"
        Me.TextBoxNote.Size = New System.Drawing.Size(364, 68)
        Me.TextBoxNote.TabIndex = 6
        '
        'RadioButtonSexFem
        '
        Me.RadioButtonSexFem.AutoSize = True
        Me.RadioButtonSexFem.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButtonSexFem.Location = New System.Drawing.Point(150, 72)
        Me.RadioButtonSexFem.Name = "RadioButtonSexFem"
        Me.RadioButtonSexFem.Size = New System.Drawing.Size(41, 19)
        Me.RadioButtonSexFem.TabIndex = 5
        Me.RadioButtonSexFem.TabStop = True
        Me.RadioButtonSexFem.Text = "女"
        Me.RadioButtonSexFem.UseVisualStyleBackColor = True
        '
        'RadioButtonSexMas
        '
        Me.RadioButtonSexMas.AutoSize = True
        Me.RadioButtonSexMas.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButtonSexMas.Location = New System.Drawing.Point(97, 72)
        Me.RadioButtonSexMas.Name = "RadioButtonSexMas"
        Me.RadioButtonSexMas.Size = New System.Drawing.Size(41, 19)
        Me.RadioButtonSexMas.TabIndex = 4
        Me.RadioButtonSexMas.TabStop = True
        Me.RadioButtonSexMas.Text = "男"
        Me.RadioButtonSexMas.UseVisualStyleBackColor = True
        '
        'TextBoxName
        '
        Me.TextBoxName.Font = New System.Drawing.Font("MS UI Gothic", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxName.Location = New System.Drawing.Point(97, 33)
        Me.TextBoxName.MaxLength = 12
        Me.TextBoxName.Name = "TextBoxName"
        Me.TextBoxName.Size = New System.Drawing.Size(173, 24)
        Me.TextBoxName.TabIndex = 3
        '
        'LabelNote
        '
        Me.LabelNote.AutoSize = True
        Me.LabelNote.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelNote.Location = New System.Drawing.Point(51, 116)
        Me.LabelNote.Name = "LabelNote"
        Me.LabelNote.Size = New System.Drawing.Size(42, 16)
        Me.LabelNote.TabIndex = 2
        Me.LabelNote.Text = "備考"
        '
        'LabelSex
        '
        Me.LabelSex.AutoSize = True
        Me.LabelSex.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelSex.Location = New System.Drawing.Point(34, 75)
        Me.LabelSex.Name = "LabelSex"
        Me.LabelSex.Size = New System.Drawing.Size(59, 16)
        Me.LabelSex.TabIndex = 1
        Me.LabelSex.Text = "※性別"
        '
        'LabelName
        '
        Me.LabelName.AutoSize = True
        Me.LabelName.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelName.Location = New System.Drawing.Point(34, 37)
        Me.LabelName.Name = "LabelName"
        Me.LabelName.Size = New System.Drawing.Size(59, 16)
        Me.LabelName.TabIndex = 0
        Me.LabelName.Text = "※名前"
        '
        'LabelNowTime
        '
        Me.LabelNowTime.AutoSize = True
        Me.LabelNowTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabelNowTime.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelNowTime.Location = New System.Drawing.Point(350, 9)
        Me.LabelNowTime.Name = "LabelNowTime"
        Me.LabelNowTime.Size = New System.Drawing.Size(150, 16)
        Me.LabelNowTime.TabIndex = 10
        Me.LabelNowTime.Text = "20YY/MM/DD hh:mm"
        '
        'TimerGetNowTime
        '
        Me.TimerGetNowTime.Enabled = True
        Me.TimerGetNowTime.Interval = 1000
        '
        'ButtonOutOk
        '
        Me.ButtonOutOk.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonOutOk.Location = New System.Drawing.Point(400, 305)
        Me.ButtonOutOk.Name = "ButtonOutOk"
        Me.ButtonOutOk.Size = New System.Drawing.Size(100, 29)
        Me.ButtonOutOk.TabIndex = 12
        Me.ButtonOutOk.Text = "OK"
        Me.ButtonOutOk.UseVisualStyleBackColor = True
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonHelp.Location = New System.Drawing.Point(294, 305)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(100, 29)
        Me.ButtonHelp.TabIndex = 12
        Me.ButtonHelp.Text = "ヘルプ"
        Me.ButtonHelp.UseVisualStyleBackColor = True
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(526, 354)
        Me.Controls.Add(Me.ButtonHelp)
        Me.Controls.Add(Me.ButtonOutOk)
        Me.Controls.Add(Me.LabelNowTime)
        Me.Controls.Add(Me.GroupBoxInputForm)
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.Text = "INSTANTCOPY 連携サンプル"
        Me.GroupBoxInputForm.ResumeLayout(False)
        Me.GroupBoxInputForm.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBoxInputForm As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonSexFem As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonSexMas As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxName As System.Windows.Forms.TextBox
    Friend WithEvents LabelNote As System.Windows.Forms.Label
    Friend WithEvents LabelSex As System.Windows.Forms.Label
    Friend WithEvents LabelName As System.Windows.Forms.Label
    Friend WithEvents TextBoxNote As System.Windows.Forms.TextBox
    Friend WithEvents LabelNowTime As System.Windows.Forms.Label
    Friend WithEvents TimerGetNowTime As System.Windows.Forms.Timer
    Friend WithEvents ComboBoxOutFile As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonOutOk As System.Windows.Forms.Button
    Friend WithEvents LabelOutFile As System.Windows.Forms.Label
    Friend WithEvents LabelCountName As System.Windows.Forms.Label
    Friend WithEvents ButtonHelp As System.Windows.Forms.Button

End Class
