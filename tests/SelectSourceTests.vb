''' <summary>
''' Checks Select Source: the chosen file is probed with ffmpeg, and its output, status and prompts
''' are shown. A probed length also limits the start time and the duration.
''' </summary>
Public Class SelectSourceTests
    Inherits FormTest

    <Fact>
    Public Sub AVideoIsProbedForItsLengthWhichCapsTheTimeValues()
        ' The first answer picks the file, and the second clicks OK on the prompt that reports how
        ' the probe went.
        Using dialogs As New Dialogs(Dialogs.Choose(Video), Dialogs.Click("OK"))
            Form.tsBtnSelectVideo.PerformClick()
            Pump(Function() dialogs.Captions.Count = 2 AndAlso Form.tssLblStatus.Text = "Your file should be ready for extraction")
            Assert.Equal("Ready to Go", dialogs.Captions(1))
        End Using
        Assert.Contains("Input #0", Form.txtOutput.Text)
        Assert.StartsWith("Duration: 00:00:10", Form.lblInputDuration.Text)
        ' The latest start time allowed is the video's 10-second length.
        Assert.Equal(TimeSpan.FromSeconds(10), Form.dtStartTime.MaxDate.TimeOfDay)

        Form.chkEnableTimeValues.Checked = True
        Form.dtStartTime.Value = Form.dtStartTime.Value.Date.AddSeconds(4)
        ' With a start at 4 seconds, at most 10 − 4 = 6 seconds remain for the duration.
        Assert.Equal(6D, Form.numExtractionDuration.Maximum)
    End Sub

    <Fact>
    Public Sub AFileThatIsNotMediaIsReportedAsNotLoaded()
        Dim notMedia = IO.Path.Combine(Folder, "notes.mp4")
        IO.File.WriteAllText(notMedia, "This is not a video.")
        Using dialogs As New Dialogs(Dialogs.Choose(notMedia), Dialogs.Click("OK"))
            Form.tsBtnSelectVideo.PerformClick()
            Pump(Function() dialogs.Captions.Count = 2 AndAlso Form.tssLblStatus.Text = "Doesn't look like your file was properly loaded!")
            Assert.Equal("a No Go", dialogs.Captions(1))
        End Using
        Assert.Contains("Invalid data found", Form.txtOutput.Text)
    End Sub
End Class
