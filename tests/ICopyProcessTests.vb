''' <summary>
''' Checks that RoadManual reads readme.txt from the program folder as code page 932 text, matching
''' a direct decode of the same bytes, and that it returns the string "Error" when the file does not
''' exist.
''' </summary>
Public Class ICopyProcessTests

    ' The tests run from a copy of the program's output folder, with readme.txt.
    Private Shared ReadOnly ProgramFolder As String = AppDomain.CurrentDomain.BaseDirectory

    <Fact>
    Public Sub RoadManualReadsReadmeAsCodePage932()
        Dim Bytes As Byte() = IO.File.ReadAllBytes(IO.Path.Combine(ProgramFolder, "readme.txt"))
        Dim Text As String = System.Text.Encoding.GetEncoding(932).GetString(Bytes)
        Assert.Contains("※名前", Text)
        Assert.Equal(Text, New ICopyProcess().RoadManual(IO.Path.Combine(ProgramFolder, "readme.txt")))
    End Sub

    <Fact>
    Public Sub RoadManualGivesErrorForMissingFile()
        Assert.Equal("Error", New ICopyProcess().RoadManual(IO.Path.Combine(ProgramFolder, "missing.txt")))
    End Sub

End Class
