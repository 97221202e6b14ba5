''' <summary>
''' Drives the extraction window end to end with the harness's generated test video and a real
''' ffmpeg. Each test chooses a source and a destination through answered file dialogs, sets the
''' rate, size or time values, clicks Extract and pumps until the run ends, then checks the written
''' frames and the status labels. Frames are read back with Second, which turns a frame's brightness
''' into the video second it shows, so time ranges can be checked. A Dialogs object closes any modal
''' window it has no answer left for, and the failure tests rely on that to cancel.
''' </summary>
Public Class ExtractionTests
    Inherits FormTest

    ''' <summary>
    ''' The harness resets every setting to its default, which leaves Display All Prompts checked,
    ''' so this click turns it off for every test here.
    ''' </summary>
    Public Sub New()
        Form.tsMnuDisplayAllPrompts.PerformClick()
    End Sub

    <Fact>
    Public Sub WhereToSaveGivesANumberedPatternAndTheCodecOfItsExtension()
        SaveTo(IO.Path.Combine(Folder, "shot.jpg"))
        ' A single file name becomes a quoted ffmpeg pattern with a three-digit counter before the
        ' extension, so "shot.jpg" gives shot001.jpg, shot002.jpg and so on.
        Assert.Equal("""" & IO.Path.Combine(Folder, "shot%03d.jpg") & """", Field("image_PathFormatted"))
        Assert.Equal("-c:v mjpeg ", Field("image_EncodingFormatCode"))
        ' The quoted pattern, not the plain name, is what gets stored as the last destination.
        Assert.Equal(Field("image_PathFormatted"), Settings.extraction_LastSelectedDestination)

        SaveTo(IO.Path.Combine(Folder, "shot.png"))
        Assert.Equal("-c:v png ", Field("image_EncodingFormatCode"))
        ' A new window must come up with the png codec, so the choice is read back from the saved
        ' settings rather than held only by the form.
        Restart()
        Assert.Equal("-c:v png ", Field("image_EncodingFormatCode"))
    End Sub

    <Fact>
    Public Sub ExtractWritesFramesAtTheChosenRateAndSize()
        SelectSource(Video)
        SaveTo(IO.Path.Combine(Folder, "shot.jpg"))
        Form.numImagesPerSecond.Value = 2
        ' Choosing the last entry opens an input box for a custom size, so the answer has to be
        ' queued before the selection is made.
        Using New Dialogs(Dialogs.Type("160x120"))
            Form.cmbImageResolution.SelectedIndex = Form.cmbImageResolution.Items.Count - 1
        End Using
        Extract()

        Dim written = Frames("shot*.jpg")
        Assert.Equal(IO.Path.Combine(Folder, "shot001.jpg"), written.First())
        ' Two frames a second over the 10-second video gives 20 frames, and the range allows a
        ' couple of extra ones at the edges.
        Assert.InRange(written.Length, 20, 22)
        Using frame As New Drawing.Bitmap(written.First())
            Assert.Equal(New Drawing.Size(160, 120), frame.Size)
            Assert.Equal(Drawing.Imaging.ImageFormat.Jpeg.Guid, frame.RawFormat.Guid)
        End Using
        Assert.Equal("Progress: 100%", Form.lblProgress.Text)
        Assert.Equal("Length: 00:00:10", Form.tssLblInternalLength.Text)
        Assert.StartsWith("Position: 00:00:", Form.tssLblInternalPosition.Text)
        Assert.Equal("The extraction request has now ended...", Form.tssLblStatus.Text)
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub TheTimeValuesLimitTheFramesToTheirRange(fast As Boolean)
        SelectSource(Video)
        SaveTo(IO.Path.Combine(Folder, "shot.jpg"))
        ' Both extraction modes must respect the same time window.
        Form.tsMnuUseFastExtraction.Checked = fast
        Form.chkEnableTimeValues.Checked = True
        Form.dtStartTime.Value = Form.dtStartTime.Value.Date.AddSeconds(4)
        Form.numExtractionDuration.Value = 3
        Extract()
        Dim seconds = Frames("shot*.jpg").Select(AddressOf Second).ToArray()
        Assert.InRange(seconds.Length, 3, 5)
        ' A start of 4 seconds and a duration of 3 cover seconds 4 to 7, and each side gets 0.3 of
        ' slack for how the brightness is read back.
        Assert.All(seconds, Sub(s) Assert.InRange(s, 3.7, 7.3))
        Assert.StartsWith("Time Left: 00:", Form.lblTimeLeft.Text)

        For Each frame In Frames("shot*.jpg")
            IO.File.Delete(frame)
        Next
        ' A duration of 0 means the run goes on to the end of the video, so the frames now reach
        ' past second 9.
        Form.numExtractionDuration.Value = 0
        Extract()
        seconds = Frames("shot*.jpg").Select(AddressOf Second).ToArray()
        Assert.All(seconds, Sub(s) Assert.InRange(s, 3.7, 10))
        Assert.True(seconds.Max() > 9)
    End Sub

    <Fact>
    Public Sub ACustomSizeNeedsBothSidesOfTheX()
        ' The custom size entry is the last item in the list.
        Dim custom = Form.cmbImageResolution.Items.Count - 1
        Using New Dialogs(Dialogs.Type("200"))
            Form.cmbImageResolution.SelectedIndex = custom
        End Using
        ' "200" has no x, so no size code is set.
        Assert.Null(Field("image_ResolutionCode"))
        ' Going back to another item first makes the next choice of the custom entry a real
        ' change, so its input box opens again.
        Form.cmbImageResolution.SelectedIndex = 1
        Using New Dialogs(Dialogs.Type("x100"))
            Form.cmbImageResolution.SelectedIndex = custom
        End Using
        Assert.Equal(" -s 16x16", Field("image_ResolutionCode"))
        Form.cmbImageResolution.SelectedIndex = 1
        ' An upper-case X is accepted and written out in lower case.
        Using New Dialogs(Dialogs.Type("200X100"))
            Form.cmbImageResolution.SelectedIndex = custom
        End Using
        Assert.Equal(" -s 200x100", Field("image_ResolutionCode"))
        Assert.Equal("Image Size: 200x100", Form.lblImageSize.Text)
    End Sub

    <Fact>
    Public Sub FfmpegErrorsAreReportedAndExtractIsEnabledAgain()
        SelectSource(Video)
        ' No destination has been chosen, so Extract asks where to save, and that dialog is closed
        ' unanswered, which cancels the run.
        Using dialogs As New Dialogs()
            Extract()
            Assert.Contains("Where to save to?", dialogs.Captions)
        End Using
        Assert.Equal("Your request has been canceled!", Form.tssLblStatus.Text)
        Assert.True(Form.tsBtnExtractThumbnails.Enabled)

        Dim notMedia = IO.Path.Combine(Folder, "notes.mp4")
        ' A text file with a video extension makes ffmpeg fail on its data.
        IO.File.WriteAllText(notMedia, "This is not a video.")
        SelectSource(notMedia)
        SaveTo(IO.Path.Combine(Folder, "shot.jpg"))
        Using dialogs As New Dialogs()
            Extract()
            Assert.Contains("Invalid Data Found...", dialogs.Captions)
        End Using
        Assert.Equal("Your request has been canceled!", Form.tssLblStatus.Text)
        Assert.True(Form.tsBtnExtractThumbnails.Enabled)
        Assert.Empty(Frames("shot*.jpg"))

        ' A stream with no length in its header is still extracted, with a word that its length is unknown.
        Dim noLength = IO.Path.Combine(Folder, "frames.mjpeg")
        ' A raw mjpeg stream carries no duration, so the probe finds no length.
        Ffmpeg("-i """ & Video & """ -t 3 -f mjpeg """ & noLength & """")
        SelectSource(noLength)
        Using dialogs As New Dialogs()
            Extract()
            ' With prompts off, the unknown-length notice is the only dialog, and the run still
            ' goes ahead.
            Assert.Equal({"Duration, No Go"}, dialogs.Captions)
        End Using
        Assert.Equal("The extraction request has now ended...", Form.tssLblStatus.Text)
        Assert.NotEmpty(Frames("shot*.jpg"))
    End Sub

    <Fact>
    Public Sub CancelStopsALongRun()
        SelectSource(Video)
        SaveTo(IO.Path.Combine(Folder, "shot.png"))
        ' Thirty-five frames a second at 1920x1200 in png keeps the run busy long enough to be
        ' cancelled partway through.
        Form.numImagesPerSecond.Value = 35
        Form.cmbImageResolution.SelectedItem = "1920x1200"
        Form.tsBtnExtractThumbnails.PerformClick()
        ' Wait until the run can be cancelled and ffmpeg has reported a position.
        Pump(Function() Form.tsBtnCancelExtraction.Enabled AndAlso Form.tssLblInternalPosition.Text <> "Position: n/a")
        Form.tsBtnCancelExtraction.PerformClick()
        Pump(Function() Not Form.bgExtract.IsBusy AndAlso Form.tssLblStatus.Text = "Your request has been canceled!")

        Assert.True(CType(Field("ffmpegProcess"), Process).HasExited)
        Assert.True(Form.tsBtnExtractThumbnails.Enabled)
        ' A full run would write 350 frames (35 a second for 10 seconds), so fewer shows it was
        ' stopped early.
        Assert.True(Frames("shot*.png").Length < 350)
    End Sub

    <Fact>
    Public Sub AskBeforeOverWritingStopsWhenTheNameIsTaken()
        SelectSource(Video)
        SaveTo(IO.Path.Combine(Folder, "shot.jpg"))
        ' The first run writes shot001.jpg, so the second run finds that name already taken.
        Extract()
        Using dialogs As New Dialogs(Dialogs.Click("No"))
            Form.tsBtnExtractThumbnails.PerformClick()
            Assert.Equal({"Image name already in use"}, dialogs.Captions)
        End Using
        ' Answering No means the background extraction never starts.
        Assert.False(Form.bgExtract.IsBusy)
    End Sub
End Class
