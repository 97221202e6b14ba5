''' <summary>
''' Drives the FFmpeg command-line tools from a Windows Forms window to turn a video into a numbered
''' series of still images, optionally with an overlaid logo, a start time, a length and a resized
''' frame. Choosing a video runs FFprobe synchronously on the UI thread to read its duration, which
''' then bounds the start-time picker and the length spinner. Menu, combo and spinner handlers store
''' pieces of the command in fields, and the extract button joins those pieces into
''' extraction_CommandLine before starting bgExtract. The worker runs FFmpeg, reads its stderr line
''' by line and hands each line to the UI thread, which updates the progress display and sets the
''' shared finished and canceled flags. Once the reading loop has ended, the process-exit handler
''' reads those flags to report the outcome. The destination, the video path and some menu options
''' are kept in My.Settings between sessions.
''' </summary>
Public Class frmExtractThumbnails
    Dim videoSource_Path As String
    Dim videoSource_PathFormatted As String
    Dim videoSource_ExtractionPositionCode As String
    Dim image_ResolutionCode As String
    Dim image_PerSecond As Int32 = 1
    ''' <summary>
    ''' Codec option for the output images. mjpeg matches the .jpg default of the destination
    ''' dialog, and both tsMnuSaveThumbnailFolder_Click and the form's Load switch it to png for any
    ''' other extension.
    ''' </summary>
    Dim image_EncodingFormatCode As String = "-c:v mjpeg "
    ''' <summary>
    ''' Unquoted destination name as the user chose it, without the counter. Until a destination is
    ''' picked or restored on Load, it holds only the program folder, and the overwrite check and
    ''' the folder checks work from that.
    ''' </summary>
    Dim image_PathAndFilename As String = Application.StartupPath
    ''' <summary>
    ''' Quoted destination with the %03d counter before the extension, in the same form as it is
    ''' stored in My.Settings. It goes last on the FFmpeg command line, as the output.
    ''' </summary>
    Dim image_PathFormatted As String
    ''' <summary>
    ''' Built by tsBtnExtractThumbnails_Click and read by bgExtract_DoWork, so it must be complete
    ''' before RunWorkerAsync is called.
    ''' </summary>
    Dim extraction_CommandLine As String
    ''' <summary>
    ''' The running FFmpeg child, shared by the worker that reads its stderr and by the cancel
    ''' button that kills it. Each new extraction disposes the previous one first.
    ''' </summary>
    Private ffmpegProcess As Process
    ''' <summary>
    ''' Both tools are looked for beside the program's own executable.
    ''' </summary>
    Private ffmpegPath As String = Application.StartupPath & "\ffmpeg.exe"
    Private ffmpegProbePath As String = Application.StartupPath & "\ffprobe.exe"
    Enum ExtractionErrors
        invalidData
        operationNotPermitted
        invalidDurationSpecification
        outputFileIsMissing
        overlayNotWithinMainArea
    End Enum
    ''' <summary>
    ''' Outcome flags shared across threads. The stderr loop and the cancel button set them, and
    ''' extraction_ProcessClosedEvent reads them to choose the message shown after FFmpeg exits.
    ''' </summary>
    Dim extraction_WasCanceled As Boolean = False
    Dim extraction_StillRunning As Boolean = False
    Dim extraction_FinishedCorrectly As Boolean
    ''' <summary>
    ''' Whole seconds of media to process, taken from FFmpeg's duration line. It is the progress
    ''' bar's maximum and the divisor for the percentage.
    ''' </summary>
    Dim video_ExtractionDuration As Int32
    ''' <summary>
    ''' Whole seconds of media already written, from the latest time= value that FFmpeg reports.
    ''' </summary>
    Dim video_ExtractionProgress As Int32
    Dim extraction_TimeLeft As TimeSpan
    ''' <summary>
    ''' Wall-clock seconds spent per second of media, the rate that the time-left estimate assumes
    ''' stays steady.
    ''' </summary>
    Dim extraction_TimeLeftAverage As Double
    Dim extraction_WatermarkTempPath As String
    Dim extraction_WatermarkSelectedImage As Image
    Dim extraction_WatermarkImagePath As String
    Dim extraction_WatermarkPathToQuote As String
    Dim extraction_WatermarkCompletedCode As String
    ''' <summary>
    ''' FFmpeg overlay x:y expressions. main_w and main_h are the frame size and overlay_w and
    ''' overlay_h the logo size, so the corners keep a 10-pixel margin: a 100x50 logo on a 640x480
    ''' frame placed bottom-right lands at 530:420.
    ''' </summary>
    Dim extraction_WatermarkImageBottomLeftCorner As String = "10:main_h-overlay_h-10"
    Dim extraction_WatermarkImageBottomRightCorner As String = "main_w-overlay_w-10:main_h-overlay_h-10"
    Dim extraction_WatermarkmageTopLeftCorner As String = "10:10"
    Dim extraction_WatermarkmageTopRightCorner As String = "main_w-overlay_w-10:10"
    Dim extraction_WatermarkmageCenter As String = "main_w/2-overlay_w/2:main_h/2-overlay_h/2"
    Dim extraction_WatermarkPositionCustom As String = "0:0"
    ''' <summary>
    ''' Matches combo index 3, which the form's Load selects.
    ''' </summary>
    Dim extraction_WatermarkImagePosition As String = extraction_WatermarkImageBottomRightCorner 'basically the original position
    ''' <summary>
    ''' Length of the chosen video as read by FFprobe. It stays zero until a probe succeeds, and it
    ''' bounds the start-time picker and the length spinner.
    ''' </summary>
    Dim global_InputDuration As TimeSpan
    Dim global_ProbingSuccess As Boolean = False
    ''' <summary>
    ''' Length to extract, kept from the spinner's last nonzero value and written out as the -t
    ''' argument.
    ''' </summary>
    Dim global_ExtractionLength As TimeSpan
    ''' <summary>
    ''' Runs on the UI thread once FFprobe exits, because the probe process is synchronized with the
    ''' form. The success message depends on the prompts option, while the failure message is always
    ''' shown.
    ''' </summary>
    Private Sub extraction_ProbingExitEvent(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If global_ProbingSuccess = True Then
                tssLblStatus.Text = "Your file should be ready for extraction"
                If tsMnuDisplayAllPrompts.Checked = True Then
                    MessageBox.Show("Your file has now been loaded and ready to perform the extraction process!", "  Ready to Go", MessageBoxButtons.OK)
                End If
            Else
                tssLblStatus.Text = "Doesn't look like your file was properly loaded!"
                MessageBox.Show("Well, I couldn't properly load the file you selected.", "  a No Go", MessageBoxButtons.OK)
            End If

        Catch ex As Exception
            tssLblStatus.Text = "Didn't seem to load properly..."
            MessageBox.Show(ex.Message, " Open File Exit Event!", MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' Runs FFprobe with the given arguments and waits for it on the calling UI thread, so the
    ''' window does not respond until the probe ends. Every header line goes to outputTextbox, and
    ''' the duration line fills global_InputDuration and durationLabel.
    ''' </summary>
    Private Sub extraction_ProbingInputFile(ByVal probeCommand As String, ByVal outputTextbox As TextBox, ByVal durationLabel As Label)
        Dim line As String
        Dim splitArray As Array
        Dim probedDuration As String
        Try
            ' Reset first, so that a failed or duration-less probe is reported as a failure by the
            ' exit handler.
            global_ProbingSuccess = False
            Dim probeProcess As New Process
            ' The exit is handed to extraction_ProbingExitEvent on the UI thread, so it runs
            ' after this method has read the whole header and set global_ProbingSuccess.
            AddHandler probeProcess.Exited, AddressOf extraction_ProbingExitEvent
            probeProcess.SynchronizingObject = Me
            probeProcess.StartInfo.FileName = ffmpegProbePath
            probeProcess.StartInfo.Arguments = probeCommand
            probeProcess.EnableRaisingEvents = True
            probeProcess.StartInfo.CreateNoWindow = True
            probeProcess.StartInfo.RedirectStandardError = True
            probeProcess.StartInfo.UseShellExecute = False
            probeProcess.Start()

            ' FFprobe writes the input header to stderr. Its "  Duration: 00:01:30.50, start:
            ' ..." line is taken apart as in extraction_StartExtraction; "N/A" leaves the length
            ' at zero.
            Do
                line = probeProcess.StandardError.ReadLine()
                If line Is Nothing Then Exit Do
                outputTextbox.AppendText(line & vbNewLine)
                If LCase(line).Contains("duration:") Then
                    ' Traced: "  Duration: 00:01:30.50, start: 0.000000, bitrate: 800 kb/s" is
                    ' trimmed and lowercased, then cut at the first ", " to "duration:
                    ' 00:01:30.50". It is cut again at "duration:" and trimmed to "00:01:30.50",
                    ' which parses as 1 minute 30.5 seconds.
                    splitArray = Split(LCase(LTrim(line)), ", ")
                    splitArray = Split(splitArray.GetValue(0), "duration:")
                    probedDuration = Trim(splitArray.GetValue(1))
                    TimeSpan.TryParse(probedDuration, global_InputDuration)
                    durationLabel.Text = "Duration: " & probedDuration
                    ' Set whenever a duration line appears, even when its value could not be
                    ' parsed.
                    global_ProbingSuccess = True
                End If
            Loop
            ' Reached only after stderr has closed, so the wait is for the process itself to
            ' finish.
            probeProcess.WaitForExit()
        Catch ex As Exception
            global_ProbingSuccess = False
            MessageBox.Show(ex.Message, "  Probing_Main", MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the bgExtract worker thread. It starts FFmpeg with extractionCommand, reads stderr
    ''' until the stream ends and passes each line to the UI thread, where the duration, the
    ''' progress and known error messages update the controls and the outcome flags. Several control
    ''' arguments are late-bound Objects, so their members are looked up at run time.
    ''' </summary>
    Private Sub extraction_StartExtraction(ByVal extractionCommand As String, ByVal startbutton As Object, ByVal cancelbutton As Object, ByVal outputTextbox As TextBox, ByVal progressCtl As Object, ByVal elaspedTimeLabel As Label, ByVal timeLeftLabel As Control, ByVal positionLabel As Object, ByVal inputDuration As Object)
        Dim line As String
        Try
            Dim splitArray As Array
            Dim totalPosition As Int32
            Dim standardErrorReader As IO.StreamReader
            ' Cleared so that only a summary line seen in this run can mark the extraction as
            ' finished.
            extraction_FinishedCorrectly = False
            If ffmpegProcess IsNot Nothing Then ffmpegProcess.Dispose()
            ffmpegProcess = New Process
            ' No SynchronizingObject is set here, so Exited is raised on a pool thread;
            ' extraction_ProcessClosedEvent moves itself to the UI thread.
            AddHandler ffmpegProcess.Exited, AddressOf extraction_ProcessClosedEvent
            ffmpegProcess.StartInfo.FileName = ffmpegPath
            ffmpegProcess.StartInfo.Arguments = extractionCommand
            ffmpegProcess.EnableRaisingEvents = True
            ffmpegProcess.StartInfo.CreateNoWindow = True
            ffmpegProcess.StartInfo.RedirectStandardError = True
            ffmpegProcess.StartInfo.RedirectStandardInput = True
            ffmpegProcess.StartInfo.UseShellExecute = False
            ' Lets the UI thread process pending messages, such as repainting the disabled start
            ' button, before FFmpeg starts.
            Invoke(New MethodInvoker(AddressOf Application.DoEvents))
            ffmpegProcess.Start()

            standardErrorReader = ffmpegProcess.StandardError
            Dim durationStartHours As String
            Dim durationStartMinutes As String
            Dim durationStartSeconds As String
            Dim timeIndex As Int32 = 0
            Dim durationTimespan As TimeSpan
            Dim durationText As String

            Dim ExtractionPositionOffset As Int32 = 0
            Dim startTimeOffset As TimeSpan
            ' dtStartTime belongs to the UI thread, so its text is read through Invoke. A start of
            ' 00:01:30 gives an offset of 90 seconds. The offset is added to FFmpeg's reported
            ' time for the percentage, and it is taken off the file's end in the time-left
            ' estimate when no length is set.
            If TimeSpan.TryParse(CStr(Invoke(New Func(Of String)(Function() dtStartTime.Text))), startTimeOffset) = True Then
                ExtractionPositionOffset = startTimeOffset.TotalSeconds
            End If

            ' Start mark for the elapsed and time-left displays; TickCount counts milliseconds.
            Dim systemTicksNow As Int32 = Environment.TickCount

            Do
                line = standardErrorReader.ReadLine()
                ' Only the reading is done on this worker thread. Each line is handled on the form's
                ' own thread, the only one that may touch its controls, pump its messages and show
                ' its dialogs; Invoke waits until it is done.
                Invoke(New MethodInvoker(Sub()
                    ' Pumps the window's messages on each line, so the form keeps repainting while
                    ' output streams in.
                    Application.DoEvents()
                    outputTextbox.AppendText(line & vbNewLine)
                    ' Same parsing as in extraction_ProbingInputFile: the text between "duration:"
                    ' and the first ", ".
                    If LCase(line).Contains("duration:") Then
                        splitArray = Split(LCase(LTrim(line)), ", ")
                        splitArray = Split(splitArray.GetValue(0), "duration:")
                        durationText = Trim(splitArray.GetValue(1))
                        If TimeSpan.TryParse(durationText, durationTimespan) = True Then
                            ' A duration line means FFmpeg has opened the input, so canceling is
                            ' offered from here on.
                            cancelbutton.Enabled = True
                            ' TimeSpan text carries seven fraction digits. Splitting at "0000" and
                            ' keeping the first piece drops the trailing zeros, so
                            ' "00:01:30.5000000" shows as "00:01:30.5". A span with no fraction,
                            ' such as "00:01:30", has no run of four zeros and stays whole.
                            splitArray = Split(durationTimespan.ToString, "0000")
                            tssLblInternalLength.Text = "Length: " & splitArray.GetValue(0).ToString
                            If chkEnableTimeValues.Checked = True Then
                                If dtStartTime.Text.ToString > durationTimespan.ToString Then
                                    MessageBox.Show("You selected to start at a duration that appears to be higher than the video duration. The extraction will most likely Fail!", "  Check your Start Time!")
                                    tssLblStatus.Text = "You selected to start at a duration that appears to be higher than the video duration!"
                                End If
                            End If
                        Else
                            ' A failed TryParse leaves the value at zero, so this branch takes the
                            ' text apart by fixed positions. Hours sit at 0-1, minutes at 3-4, and
                            ' seconds with fraction at 6-10, so only text in the hh:mm:ss.ff layout is
                            ' taken apart; other text, such as "n/a", gets the message below.
                            If durationTimespan.TotalMilliseconds <= 0 AndAlso durationText Like "##:##:##.##*" Then
                                cancelbutton.Enabled = True
                                ' The hours piece is trimmed, while minutes and seconds are taken
                                ' as they stand. Passing the strings to the TimeSpan constructor
                                ' converts each one to a whole number, so the fraction of the
                                ' seconds is rounded off.
                                durationStartHours = Trim(durationText.Substring(0, 2))
                                durationStartMinutes = durationText.Substring(3, 2)
                                durationStartSeconds = durationText.Substring(6, 5)
                                durationTimespan = New TimeSpan(durationStartHours, durationStartMinutes, durationStartSeconds)
                                tssLblInternalLength.Text = "Length: " & durationTimespan.ToString
                                If dtStartTime.Text.ToString > durationTimespan.ToString Then
                                    tssLblStatus.Text = "You selected to start at a duration that appears to be higher than the video duration!"
                                End If
                            Else
                                MessageBox.Show("I am not able to detect the duration of the video. Your own your own in that reguard! :)", "  Duration, No Go", MessageBoxButtons.OK)
                            End If
                        End If
                        ' Rounded to whole seconds with Math.Round's default to-even rule, so 90.5
                        ' becomes 90. The bar's maximum is set to the same value.
                        video_ExtractionDuration = Math.Round(durationTimespan.TotalSeconds)
                        progressCtl.maximum = video_ExtractionDuration
                    ElseIf line.Contains("time=") Then
                        ' Progress lines look like "frame=   45 fps=30 ... time=00:00:45.00
                        ' bitrate=...". The text from "time=" is cut at the next space and then at
                        ' "=", which leaves "00:00:45.00", or 45 seconds.
                        timeIndex = line.IndexOf("time=")
                        splitArray = Split(line.Substring(timeIndex), " ")
                        splitArray = Split(splitArray.GetValue(0), "=")
                        If TimeSpan.TryParse(splitArray.GetValue(1).ToString, durationTimespan) Then
                            video_ExtractionProgress = Math.Round(durationTimespan.TotalSeconds)
                        End If
                        ' Position in the whole video, one second behind the reported time. With
                        ' 45 s written, no start offset and a 90 s duration, the total is 44; 44 /
                        ' 90 = 0.488, times 100 and truncated by Int, shows "Progress: 48%".
                        totalPosition = video_ExtractionProgress + ExtractionPositionOffset - 1
                        positionLabel.Text = "Progress: " & Int(Val(totalPosition / video_ExtractionDuration) * 100) & "%"
                        tssLblInternalPosition.Text = "Position: " & splitArray.GetValue(1).ToString
                    End If
                    ' A Value past the bar's maximum would make the ProgressBar throw. Such a
                    ' progress is therefore pulled back to the duration, and the bar is left as it
                    ' is.
                    If video_ExtractionProgress > progressCtl.maximum Then
                        video_ExtractionProgress = video_ExtractionDuration
                    Else
                        progressCtl.value = video_ExtractionProgress
                    End If

                    ' Wall time since FFmpeg was started.
                    Dim ts As TimeSpan = TimeSpan.FromMilliseconds(Environment.TickCount - systemTicksNow)

                    ' Time left assumes a steady rate: elapsed seconds per media second, times the
                    ' media seconds still to go. After 20 s of work at 10 s of a 90 s video, that is 2
                    ' × 80 = 160 s, shown as 00:02:40. With the time values on, the media ends at the
                    ' chosen length, or else at the end of the file less the start offset. The guards
                    ' keep the division away from zero until the length and the first time= line are
                    ' known.
                    If video_ExtractionDuration >= 1 AndAlso video_ExtractionProgress >= 1 Then
                        extraction_TimeLeftAverage = ts.TotalSeconds / video_ExtractionProgress
                        extraction_TimeLeft = TimeSpan.FromSeconds(extraction_TimeLeftAverage * (If(chkEnableTimeValues.Checked AndAlso numExtractionDuration.Value > 0, numExtractionDuration.Value, video_ExtractionDuration - If(chkEnableTimeValues.Checked, ExtractionPositionOffset, 0)) - video_ExtractionProgress))

                        ' Hours come from TotalHours, so a run longer than a day keeps counting
                        ' instead of wrapping; minutes and seconds are the TimeSpan's components.
                        elaspedTimeLabel.Text = "Time: " & String.Format("{0:00}:{1:00}:{2:00}", Int(ts.TotalHours), ts.Minutes, ts.Seconds)
                        timeLeftLabel.Text = "Time Left: " & String.Format("{0:00}:{1:00}:{2:00}", Fix(extraction_TimeLeft.TotalHours), extraction_TimeLeft.Minutes, extraction_TimeLeft.Seconds)
                    End If


                    ' FFmpeg prints its closing summary, such as "video:1200kB audio:0kB ...
                    ' global headers:0kB", when it ends encoding, so this line marks success. The
                    ' branches below match known FFmpeg error texts and mark the run as failed,
                    ' each with its own hint. Later lines can still change the flags before the
                    ' exit handler reads them.
                    If line.Contains("video:") AndAlso line.Contains("global headers:") Then
                        extraction_FinishedCorrectly = True
                        extraction_WasCanceled = False
                        extraction_FinishedCorrectly = True
                    ElseIf line.Contains("Invalid data found when processing input") Then '    x is invalid
                        extraction_WasCanceled = True
                        MessageBox.Show("Be sure your selecting a valid source file!", "  Invalid Data Found...", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ElseIf line.Contains("Output file is empty") Then '             Output file is empty, nothing was encoded (check -ss n -t duration parameters if used)
                        extraction_WasCanceled = True
                        MessageBox.Show("You may have specified an improper starting position or length...", "  Output file is Empty!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ElseIf line.Contains("Lsize") Then '                            use -benchmark and -debug Lsize
                        extraction_WasCanceled = False
                    ElseIf line.Contains("Invalid duration specification") Then '  Invalid duration specification
                        extraction_WasCanceled = True
                        MessageBox.Show("Looks like you set an improper start time and/or length to extract value. Make sure they do not go outside the duration of the entire video.", "  Invalid Duration Specification...", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ElseIf line.Contains("not within the main area") Then 'watermark
                        extraction_WasCanceled = True
                        MessageBox.Show("The watermark/logo image looks like its bigger than the size of the video frame! Try using a smaller watermark\logo image...", "  Overlay is not within the main area...", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ElseIf line.Contains("output file must be specified") Then
                        extraction_WasCanceled = True
                        extraction_FinishedCorrectly = False
                        MessageBox.Show("Make sure you set 'Where to Save' for the path and filename for your destination images first!", "  Where to save to?", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        extraction_FinishedCorrectly = False
                    ElseIf line.Contains("could not find codec parameters") Then
                        extraction_WasCanceled = True
                        extraction_FinishedCorrectly = False
                        MessageBox.Show("Be sure your selecting a valid source file!", "  Could not find Codec Parameters...", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        extraction_FinishedCorrectly = False
                    ElseIf line.Contains("does not contain any stream") Then
                        extraction_WasCanceled = True
                        extraction_FinishedCorrectly = False
                        MessageBox.Show("Be sure your selecting a valid Source file! Needs to be a valid Movie/Movie file or Image File!", "  Does Not contain any stream...", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        extraction_FinishedCorrectly = False
                    End If

                End Sub))
            Loop Until standardErrorReader.EndOfStream
            standardErrorReader.Close()
        Catch ex As Exception
            extraction_FinishedCorrectly = False
            ' The message box is shown on the UI thread; GetBaseException gives the innermost
            ' error.
            Invoke(New MethodInvoker(Sub() MessageBox.Show(ex.GetBaseException.Message, "  Encoding_Main", MessageBoxButtons.OK)))
            ' Nothing reads the error stream from here on, so a child still running is stopped
            ' rather than left to block on it.
            If Not ffmpegProcess.HasExited Then ffmpegProcess.Kill()
        Finally
            ' Runs on success, failure or cancel. The start button comes back, cancel is turned
            ' off, and the progress is shown as complete.
            Invoke(New MethodInvoker(Sub()
                startbutton.Enabled = True
                cancelbutton.Enabled = False
                positionLabel.Text = "Progress: 100%"
                progressCtl.value = progressCtl.maximum
            End Sub))
        End Try
    End Sub

    ''' <summary>
    ''' Reports the outcome once FFmpeg has exited, choosing the message from extraction_WasCanceled
    ''' and extraction_FinishedCorrectly.
    ''' </summary>
    Private Sub extraction_ProcessClosedEvent(ByVal sender As Object, ByVal e As EventArgs)
        ' Exited is raised on a pool thread. The flags checked below are set by the loop reading
        ' stderr, which may still be working through buffered lines when the process exits, so
        ' this waits there until the loop has ended and then reports on the form's own thread.
        If InvokeRequired Then
            Do While bgExtract.IsBusy
                Threading.Thread.Sleep(50)
            Loop
            Invoke(New EventHandler(AddressOf extraction_ProcessClosedEvent), sender, e)
            Exit Sub
        End If
        Try
            ' A canceled or failed run. With all prompts on, the warning is shown and the method
            ' leaves early; the Finally block still resets the buttons.
            If extraction_WasCanceled = True Then
                If tsMnuPlaySoundWhenFinished.Checked = True Then
                    Beep()
                End If
                tssLblStatus.Text = "Your request has been canceled!"
                If tsMnuDisplayAllPrompts.Checked = True Then
                    MessageBox.Show("The extracting operation was canceled or failed!", "  Extraction Failed or Canceled", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If
            ' A canceled run reaches this point too when prompts are off. The branch after this
            ' one needs the canceled flag clear, so such a run keeps the canceled status unless
            ' the finished flag is also set.
            If extraction_FinishedCorrectly = True Then
                If tsMnuPlaySoundWhenFinished.Checked = True Then
                    Beep()
                End If
                ' Pauses the UI thread for half a second before the final status text.
                Threading.Thread.Sleep(500)
                tssLblStatus.Text = "The extraction request has now ended..."
                If tsMnuDisplayAllPrompts.Checked = True Then
                    MessageBox.Show("The extraction operation has now finished!", "  Finished the Extraction", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            ElseIf extraction_WasCanceled = False AndAlso extraction_FinishedCorrectly = False Then
                tssLblStatus.Text = "Your extraction may Not have finished properly..."
                If tsMnuDisplayAllPrompts.Checked = True Then
                    MessageBox.Show("Yeps, the process failed...", "  Extraction Failed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, " from Exit Event!", MessageBoxButtons.OK)
        Finally
            ' Runs in every case, including after the early Exit Sub, so the buttons end up ready
            ' for another extraction.
            extraction_StillRunning = False
            tsBtnCancelExtraction.Enabled = False
            tsBtnExtractThumbnails.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Closes the window only when the close-on-Escape option is checked.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        If tsMnuCloseOnEscapeKey.Checked = True Then Me.Close()
    End Sub

    Private Sub frmExtractThumbnails_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a path that still points at an existing file is remembered for the next session.
        If My.Computer.FileSystem.FileExists(txtVideoPath.Text) Then
            My.Settings.extraction_SelectedVideo = txtVideoPath.Text
        End If
    End Sub

    Private Sub frmExtractThumbnails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A start of midnight today stands for a zero offset, and the picker starts out unchecked.
        dtStartTime.Value = DateTime.Parse("00:00:00")
        dtStartTime.Checked = False
        ' Index 3 is bottom-right in tsCmbWatermarkLocation_SelectedIndexChanged, the same as the
        ' field's default. Index 0 of the resolution list means no resizing.
        tsCmbWatermarkLocation.SelectedIndex = 3
        cmbImageResolution.SelectedIndex = 0
        ' Restores the last video only when the file still exists. It is not probed again here, so
        ' global_InputDuration stays zero until a video is chosen.
        If My.Computer.FileSystem.FileExists(My.Settings.extraction_SelectedVideo) Then
            videoSource_Path = My.Settings.extraction_SelectedVideo
            videoSource_PathFormatted = Chr(34) & videoSource_Path & Chr(34)
            txtVideoPath.Text = videoSource_Path
        End If
        ' Restored in the quoted form, with its counter, that tsMnuSaveThumbnailFolder_Click
        ' saved.
        image_PathFormatted = My.Settings.extraction_LastSelectedDestination
        ' As when the destination was chosen, any name not ending in .jpg is encoded as PNG.
        If image_PathFormatted <> "" AndAlso Not image_PathFormatted.ToLower.EndsWith(".jpg" & Chr(34)) Then image_EncodingFormatCode = "-c:v png "
        tsMnuDisplayAllPrompts.Checked = My.Settings.showAllMessagePrompts
        tsMnuCloseOnEscapeKey.Checked = My.Settings.escapeKeyToExitProgram
        ' Without its quotes and counter, the saved pattern is the chosen file name again.
        Dim savedPathAndFilename As String = Replace(Replace(image_PathFormatted, Chr(34), ""), "%03d", "")
        ' An unreachable folder leaves image_PathAndFilename at the program folder.
        If IO.Directory.Exists(IO.Path.GetDirectoryName(savedPathAndFilename)) Then
            image_PathAndFilename = savedPathAndFilename
        End If
    End Sub

    Private Sub bgExtract_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgExtract.DoWork
        ' Runs the whole extraction on the worker thread. The command line read here was built by
        ' tsBtnExtractThumbnails_Click before RunWorkerAsync.
        extraction_StartExtraction(extraction_CommandLine, tsBtnExtractThumbnails, tsBtnCancelExtraction, txtOutput, progressPosition, lblElaspedTime, lblTimeLeft, lblProgress, lblInputDuration)
    End Sub
    Private Sub bgExtract_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgExtract.ProgressChanged

    End Sub
    Private Sub bgExtract_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgExtract.RunWorkerCompleted

    End Sub

    ''' <summary>
    ''' Builds the FFmpeg command from the fields that the other handlers set and hands it to
    ''' bgExtract. The order of the argument pieces decides how FFmpeg seeks. Leaving early, on a
    ''' missing watermark or a declined overwrite, keeps the worker from starting.
    ''' </summary>
    Private Sub tsBtnExtractThumbnails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnExtractThumbnails.Click
        Dim splitArrays As Array
        Try

            If tsMnuAskBeforeOverwrite.Checked Then
                ' The images are numbered from 001 where tsMnuSaveThumbnailFolder_Click inserts the
                ' counter, so the first of them shows whether the name is in use.
                If IO.File.Exists(image_PathAndFilename.Insert(image_PathAndFilename.Length - 4, "001")) Then
                    ' Anything but an explicit Yes leaves before any flag or button is touched.
                    If Not MessageBox.Show("It looks like you already have a series of images named: " & My.Computer.FileSystem.GetName(image_PathAndFilename) & " . Do you want to continue anyways?", "  Image name already in use", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Exit Sub
                    End If
                End If
            End If

            ' Cleared before the run, so that a cancel from an earlier run is not reported again
            ' by the exit handler.
            extraction_WasCanceled = False
            sender.enabled = False
            tssLblStatus.Text = "Starting to work on your request..."

            If tsMnuIncludeWatermarkImage.Checked = True Then
                ' The check is made on the same drive-relative, slash-separated path that goes
                ' into the filter, which resolves against the current drive. With no watermark
                ' picked yet, the path is Nothing and the check fails.
                If My.Computer.FileSystem.FileExists(extraction_WatermarkPathToQuote) = False Then
                    tssLblStatus.Text = "Looks like you want to add a logo but i'm not finding your image!"
                    tsBtnCancelExtraction.Enabled = False
                    tsBtnExtractThumbnails.Enabled = True
                    If MessageBox.Show("It doesn't look like you've selected a valid .png or .jpg based image for your watermark." & vbNewLine & vbNewLine & "Click OK to select an image. Once you select an image try starting your encoding operation again.", "  No Watermark Image Selected...", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
                        ' Opens the picker. The method leaves either way, so the user must press
                        ' extract again.
                        tsMnuAddWatermark.PerformClick()
                    End If
                    Exit Sub
                Else
                    ' Example result with the default position: -vf "movie=/tool/temp/logo.png
                    ' [watermark]; [in][watermark] overlay=main_w-overlay_w-10:main_h-overlay_h-10
                    ' [out]". It loads the logo as a second source and overlays it on every frame.
                    extraction_WatermarkCompletedCode = " -vf " & Chr(34) & "movie=" & extraction_WatermarkPathToQuote & " [watermark]; [in][watermark] overlay=" & extraction_WatermarkImagePosition & " [out]" & Chr(34)
                    tssLblStatus.Text = "Finished setting up your watermark feature and now working on your image extraction..."
                End If
            Else
                extraction_WatermarkCompletedCode = ""
            End If

            ' Rebuilt from scratch each time, from the current field values.
            extraction_CommandLine = ""
            videoSource_PathFormatted = Chr(34) & videoSource_Path & Chr(34)

            ' Start and length are used only with time values enabled; when that option is off,
            ' chkEnableTimeValues_CheckedChanged has already cleared the position code. A length
            ' of zero gives only -ss, while a start showing 00:00:10 with 90 seconds gives " -ss
            ' 00:00:10 -t 00:01:30".
            If chkEnableTimeValues.Checked Then
                If numExtractionDuration.Value = 0 Then
                    videoSource_ExtractionPositionCode = " -ss " & dtStartTime.Text
                Else
                    ' Same "0000" split as for the length label: 2.5 seconds gives "00:00:02.5",
                    ' and 90 seconds gives "00:01:30".
                    splitArrays = Split(global_ExtractionLength.ToString, "0000")
                    videoSource_ExtractionPositionCode = " -ss " & dtStartTime.Text & " -t " & splitArrays.GetValue(0)
                End If
            End If

            ' Fast mode puts the position before -i, so FFmpeg seeks in the input. Otherwise the
            ' position follows the input and the filter, so FFmpeg decodes from the start and
            ' discards frames up to the start time. Traced with no options set: -i "C:\v.mp4" -r 1
            ' -f image2 -c:v mjpeg "C:\out\shot%03d.jpg".
            If tsMnuUseFastExtraction.Checked = True Then
                extraction_CommandLine = videoSource_ExtractionPositionCode & " -i " & videoSource_PathFormatted & extraction_WatermarkCompletedCode & " -r " & image_PerSecond & image_ResolutionCode & " -f image2 " & image_EncodingFormatCode & image_PathFormatted
            Else
                extraction_CommandLine = "-i " & videoSource_PathFormatted & extraction_WatermarkCompletedCode & videoSource_ExtractionPositionCode & " -r " & image_PerSecond & image_ResolutionCode & " -f image2 " & image_EncodingFormatCode & image_PathFormatted
            End If

            tssLblStatus.Text = "I am now sending your request to the encoding engine..."

            If extraction_CommandLine <> Nothing Then
                ' The worker starts here, and the flag below records that a run is under way.
                bgExtract.RunWorkerAsync()
                extraction_StillRunning = True
                tssLblStatus.Text = "The engine should now be working on your request!"
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "  From Starting...", MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the flags before Kill, so that the exit handler reports a cancel when the process ends.
    ''' extraction_ErrorEvent also clears the finished flag, through ffmpegErrorEvent.
    ''' </summary>
    Private Sub tsBtnCancelExtraction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnCancelExtraction.Click
        Try
            If ffmpegProcess IsNot Nothing Then
                If Not ffmpegProcess.HasExited Then
                    extraction_WasCanceled = True
                    extraction_FinishedCorrectly = False
                    ffmpegProcess.Kill()
                    RaiseEvent extraction_ErrorEvent("Use canceled the extraction process")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "  From Canceling...", MessageBoxButtons.OK)
        Finally
            ' Runs even when no process is running, so the start button is always re-enabled and
            ' the cancel button, the sender, is turned off.
            extraction_StillRunning = False
            tsBtnExtractThumbnails.Enabled = True
            sender.enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' After a file is picked, the video is probed before the method returns, so the start picker's
    ''' limit set below uses the new duration.
    ''' </summary>
    Private Sub tsBtnSelectVideo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnSelectVideo.Click

        Dim loadFileDialog As New OpenFileDialog()
        loadFileDialog.Title = "Select the Source Video to Extract your Thumbnails from."
        loadFileDialog.Filter = "Supported Video Files (*.avi,*.dv,*.flv,*.jpg,*.mov,*.m4a,*.m4v,*.mp4,*.mpeg*.mpg,*.png,*.vob,*.wmv)|*.avi;*.dv;*.flv;*.jpg;*.mov;*.m4a;m4v;*.mp4;*.mpeg;*.mpg;*.png;*.vob;*.wmv|All Files (*.*)|*.*"
        If loadFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            tssLblStatus.Text = "Loading your"
            videoSource_Path = loadFileDialog.FileName
            videoSource_PathFormatted = Chr(34) & videoSource_Path & Chr(34)
            txtVideoPath.Text = loadFileDialog.FileName
            ' Nothing resets the duration to zero, the same value that a failed probe leaves.
            global_InputDuration = Nothing
            Dim InputVideoProbeCommandLine As String = "-i " & videoSource_PathFormatted
            extraction_ProbingInputFile(InputVideoProbeCommandLine, txtOutput, lblInputDuration)
            ' Parsing the duration text as a time of day gives today at that time, the same date
            ' as the picker's midnight start from the form's Load. A failed probe gives midnight
            ' itself.
            dtStartTime.MaxDate = DateTime.Parse(global_InputDuration.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Asks for the destination file name and derives the numbered output pattern and the codec
    ''' from it. The pattern is also saved for the next session.
    ''' </summary>
    Private Sub tsMnuSaveThumbnailFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuSaveThumbnailFolder.Click
        Try
            Dim pathPosition As Int32

            Dim saveFileDialog As New SaveFileDialog
            With saveFileDialog
                .Title = "Select the Directory/Folder to save your thumbnail file(s)."
                .Filter = "Supported Images (*.jpg, *.png)|*.jpg;*.png|JPEG Files (*.jpg*)|*.jpg|PNG Files (*.png)|*.png|All Files (*.*)|*.*"
                ' The dialog opens at the last destination when its folder exists, or else at the
                ' source video's folder.
                If My.Computer.FileSystem.DirectoryExists(IO.Path.GetDirectoryName(image_PathAndFilename)) Then
                    .FileName = IO.Path.GetFullPath(image_PathAndFilename)
                ElseIf My.Computer.FileSystem.DirectoryExists(IO.Path.GetDirectoryName(videoSource_Path)) Then
                    .FileName = IO.Path.GetFullPath(videoSource_Path)
                End If
                .DefaultExt = ".jpg"
                .AddExtension = True
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    image_PathAndFilename = .FileName
                    pathPosition = image_PathAndFilename.Length
                    ' The counter goes in before the last four characters, the extension.
                    ' "C:\out\shot.jpg" becomes "C:\out\shot%03d.jpg" in quotes, which FFmpeg's
                    ' image2 output fills as shot001.jpg, shot002.jpg and so on.
                    image_PathFormatted = Chr(34) & image_PathAndFilename.Insert(pathPosition - 4, "%03d") & Chr(34)
                    ' Only a .jpg name keeps mjpeg; any other name, .png or not, is encoded as
                    ' PNG.
                    If .FileName.ToLower.EndsWith(".jpg") Then
                        image_EncodingFormatCode = "-c:v mjpeg "
                    Else
                        image_EncodingFormatCode = "-c:v png "
                    End If
                    My.Settings.extraction_LastSelectedDestination = image_PathFormatted
                    tssLblStatus.Text = "You selected: " & image_PathAndFilename
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "  Destination Selection Problem", MessageBoxButtons.OK)
        End Try
    End Sub

    Private Sub tsBtnOpenImageFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnOpenImageFolder.Click
        Try
            ' Opens the destination's folder in Explorer. With no destination chosen, this is the
            ' program folder's parent.
            Dim parentDirectory As String = IO.Path.GetDirectoryName(image_PathAndFilename)
            If My.Computer.FileSystem.DirectoryExists(parentDirectory) Then
                System.Diagnostics.Process.Start("explorer.exe", parentDirectory)
            ElseIf My.Computer.FileSystem.FileExists(image_PathAndFilename) Then
            Else
                MessageBox.Show("The path to the encoded file does not seem to exist. Make sure the location is valid!", "  File Doesn't Exist...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "  Opening Save Folder...", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick a logo and shows it on the menu item. It then copies the logo into a temp
    ''' folder beside the program, from which FFmpeg's movie filter reads it.
    ''' </summary>
    Private Sub tsMnuAddWatermark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuAddWatermark.Click
        Try
            Dim addWatermark As New OpenFileDialog
            addWatermark.Filter = "Supported Images (*.png, *.jpg)|*.png;*.jpg|All Files (*.*|*.*"
            addWatermark.Title = "Select the PNG image you want to use. Only .Png and .Jpg Images are Supported. Png Recommended!"
            addWatermark.AutoUpgradeEnabled = True
            addWatermark.Multiselect = False

            If addWatermark.ShowDialog = Windows.Forms.DialogResult.OK Then
                extraction_WatermarkImagePath = addWatermark.FileName

                Dim previousWatermarkImage As Image = extraction_WatermarkSelectedImage
                ' Image.FromFile keeps the source file open for as long as the image lives. The
                ' new image is shown on the menu item before the old one is disposed, so the item
                ' never holds a disposed image.
                extraction_WatermarkSelectedImage = Drawing.Image.FromFile(extraction_WatermarkImagePath)
                sender.image = extraction_WatermarkSelectedImage
                If previousWatermarkImage IsNot Nothing Then previousWatermarkImage.Dispose()

                If Not My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\temp\") Then
                    My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\temp\")
                End If

                extraction_WatermarkTempPath = Application.StartupPath & "\temp\" & My.Computer.FileSystem.GetName(extraction_WatermarkImagePath)
                ' Compared without case, so a logo picked from the temp folder itself is not
                ' copied onto itself. Any other copy overwrites a file of the same name.
                If LCase(extraction_WatermarkImagePath) <> LCase(extraction_WatermarkTempPath) Then
                    My.Computer.FileSystem.CopyFile(extraction_WatermarkImagePath, extraction_WatermarkTempPath, True)
                End If

                ' Drops a drive letter and colon, where the path has them, and turns backslashes
                ' into forward slashes, so "C:\tool\temp\logo.png" becomes "/tool/temp/logo.png"
                ' and "/srv/app/temp/logo.png" stays whole. A colon inside the movie= filter
                ' argument would be read as an option separator. A Windows path is therefore left
                ' drive-relative and resolves against the current drive.
                extraction_WatermarkPathToQuote = Replace(extraction_WatermarkTempPath.Substring(If(Mid(extraction_WatermarkTempPath, 2, 1) = ":", 2, 0)), "\", "/")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "  Selecting Watermark...", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub numImagesPerSecond_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numImagesPerSecond.ValueChanged
        ' The value becomes the -r output rate, the number of images written per second of video.
        image_PerSecond = Val(numImagesPerSecond.Value)
    End Sub

    Private Sub tsMnuIncludeWatermarkImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuIncludeWatermarkImage.Click
        ' Turning the option on opens the logo picker at once. Turning it off disables the picker
        ' and position menus, and the extract button then leaves the filter out.
        If sender.checked = True Then
            tsMnuAddWatermark.Enabled = True
            tsMnuWatermarkLocation.Enabled = True
            tsMnuAddWatermark.PerformClick()
        Else
            tsMnuAddWatermark.Enabled = False
            tsMnuWatermarkLocation.Enabled = False
        End If
    End Sub

    Private Sub tsCmbWatermarkLocation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsCmbWatermarkLocation.SelectedIndexChanged
        ' Indexes 0 to 4 pick a preset expression; any other index asks for a custom left:top
        ' position.
        If tsCmbWatermarkLocation.SelectedIndex = 0 Then
            extraction_WatermarkImagePosition = extraction_WatermarkmageTopLeftCorner
        ElseIf sender.SelectedIndex = 1 Then
            extraction_WatermarkImagePosition = extraction_WatermarkmageTopRightCorner
        ElseIf sender.SelectedIndex = 2 Then
            extraction_WatermarkImagePosition = extraction_WatermarkImageBottomLeftCorner
        ElseIf sender.SelectedIndex = 3 Then
            extraction_WatermarkImagePosition = extraction_WatermarkImageBottomRightCorner
        ElseIf sender.SelectedIndex = 4 Then
            extraction_WatermarkImagePosition = extraction_WatermarkmageCenter
        Else  'custom position
            ' An empty answer, such as the one Cancel returns, has no colon, so nothing changes.
            Dim userSelectedPositionString As String = Trim(LCase(InputBox("Specify your own position you want your watermark/logo to be." & vbNewLine & vbNewLine & "You need to specify the location in a Left:Top format. Eg: 10:10" & vbNewLine & vbNewLine & "For Example: 100:120 or 0:0 and so on." & vbNewLine & vbNewLine & "Make sure you don't place the image outside the bounds of the video or it will fail!", "  Specify Image Resolution", "0:0")))
            If userSelectedPositionString.Contains(":") Then
                If userSelectedPositionString.Length < 2 Then
                Else
                    If userSelectedPositionString.StartsWith(":") Then
                    ElseIf userSelectedPositionString.EndsWith(":") Then
                    Else
                        Dim firstDelim As Int32 = userSelectedPositionString.IndexOf(":")
                        Dim lastDelim As Int32 = userSelectedPositionString.LastIndexOf(":")
                        ' Accepts exactly one colon, with both sides at or above zero by Val.
                        ' "100:120" is taken, while "10:20:30" and "-5:10" are not, and for those
                        ' only the status text changes. Leading and trailing colons were turned
                        ' away before this point.
                        If firstDelim = lastDelim AndAlso Val(userSelectedPositionString.Substring(0, firstDelim)) >= 0 AndAlso Val(userSelectedPositionString.Substring(firstDelim + 1)) >= 0 Then
                            tssLblStatus.Text = "You selected the logo location to be | " & userSelectedPositionString
                            extraction_WatermarkPositionCustom = userSelectedPositionString
                            extraction_WatermarkImagePosition = extraction_WatermarkPositionCustom
                        Else
                            tssLblStatus.Text = "You specified an invalid logo/watermark location"
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub chkEnableTimeValues_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnableTimeValues.CheckedChanged
        ' Turning time values off also clears the saved position code, so the next command has no
        ' -ss or -t.
        If sender.checked Then
            dtStartTime.Enabled = True
            numExtractionDuration.Enabled = True
        Else
            dtStartTime.Enabled = False
            numExtractionDuration.Enabled = False
            videoSource_ExtractionPositionCode = Nothing
        End If
    End Sub

    Private Sub tsMnuShowAdvancedInfo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMnuShowAdvancedInfo.CheckedChanged
        ' The advanced view uses the form's maximum size and the plain view its minimum.
        If sender.checked = True Then
            Me.Size = Me.MaximumSize
        Else
            Me.Size = Me.MinimumSize
        End If
    End Sub

    Private Sub dtStartTime_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtStartTime.ValueChanged
        ' Skipped while the duration is unknown. Otherwise the length spinner is capped at what
        ' remains after the start, so a 90-second video started at 00:00:20 allows at most 70
        ' seconds.
        If global_InputDuration.TotalSeconds <= 0 Then
        Else
            numExtractionDuration.Maximum = CDec(global_InputDuration.TotalSeconds - dtStartTime.Value.TimeOfDay.TotalSeconds)
        End If
    End Sub

    Private Sub progressPosition_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles progressPosition.MouseHover
        ' Shows the bar's maximum, the whole seconds of media in the current extraction.
        tTip.Show(sender.maximum, sender)
    End Sub

    Private Sub cmbImageResolution_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbImageResolution.SelectedIndexChanged
        Dim imageResolutionDefaultString As String = "No Change"
        ' Index 0 means no resize, so no -s option. The last item asks for a custom size, and any
        ' other item's text is used as given, so "640x480" becomes " -s 640x480".
        If sender.selectedindex = 0 Then
            image_ResolutionCode = Nothing
            lblImageSize.Text = "Image Size: No Change"
            imageResolutionDefaultString = "No Change"
            tTip.SetToolTip(lblImageSize, " You can specify," & vbNewLine & _
                   "  a specific image resolution below." & vbNewLine & vbNewLine & _
                   "Current: " & imageResolutionDefaultString)


        ElseIf sender.selectedindex = sender.items.count - 1 Then
            ' Lowercased, so "100X120" is read as "100x120". An empty answer from Cancel has no x
            ' and changes nothing.
            Dim imageResolutionString As String = Trim(LCase(InputBox("Specify your own resolution you want your extracted images to be." & vbNewLine & vbNewLine & "You need to specify the resolution in a Width x Height format. Eg: 100x120" & vbNewLine & vbNewLine & "For Example: 100x120 or 580x234 and so on.", "  Specify Image Resolution", "640x480")))
            If imageResolutionString.Contains("x") Then
                If imageResolutionString.Length < 3 Then
                Else
                    If imageResolutionString.StartsWith("x") Then
                    ElseIf imageResolutionString.EndsWith("x") Then
                    Else
                        Dim firstDelim As Int32 = imageResolutionString.IndexOf("x")
                        Dim lastDelim As Int32 = imageResolutionString.LastIndexOf("x")
                        ' More than one x leaves the previous size in place.
                        If firstDelim = lastDelim Then
                        Else
                            Exit Sub
                        End If
                        ' Both sides must be above zero by Val, so "0x120" is turned away. When
                        ' accepted, the size becomes the -s option, and the label and tooltip show
                        ' it.
                        If Val(imageResolutionString.Substring(0, firstDelim)) > 0 AndAlso Val(imageResolutionString.Substring(firstDelim + 1)) > 0 Then 'OK
                            imageResolutionDefaultString = imageResolutionString
                            image_ResolutionCode = " -s " & imageResolutionDefaultString
                            lblImageSize.Text = "Image Size: " & imageResolutionDefaultString

                            tTip.SetToolTip(lblImageSize, " You can specify," & vbNewLine & _
                                   "  a specific image resolution below." & vbNewLine & vbNewLine & _
                                   "Current: " & imageResolutionDefaultString)

                        End If
                    End If
                End If

            End If

        Else
            imageResolutionDefaultString = cmbImageResolution.SelectedItem.ToString
            image_ResolutionCode = " -s " & imageResolutionDefaultString
            lblImageSize.Text = "Image Size: " & imageResolutionDefaultString

            tTip.SetToolTip(lblImageSize, " You can specify," & vbNewLine & _
                   "  a specific image resolution below." & vbNewLine & vbNewLine & _
                   "Current: " & imageResolutionDefaultString)

        End If
    End Sub

    Private Sub tsMnuClearTextbox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuClearTextbox.Click
        txtOutput.Clear()
    End Sub

    Private Sub numExtractionDuration_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numExtractionDuration.ValueChanged
        ' Zero is kept out of global_ExtractionLength; the command builder checks the spinner for
        ' zero itself.
        If Not sender.value = 0 Then
            global_ExtractionLength = TimeSpan.FromSeconds(sender.value)
        Else
            ' At zero, the stored position code is dropped, and the extract button rebuilds it
            ' with -ss only.
            videoSource_ExtractionPositionCode = Nothing
        End If
    End Sub

    Private Sub tsMnuAboutProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuAboutProgram.Click
        frmAbout.Show(Me)
    End Sub

    Private Sub tssLblStatus_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles tssLblStatus.MouseHover
        tTip.Show(sender.text, tssBottom)
    End Sub

    Private Sub tssLblInternalPosition_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles tssLblInternalPosition.MouseHover
        tTip.Show("The encoding progress based on the files playback position" & vbNewLine & vbNewLine & sender.text, tssBottom)
    End Sub

    ''' <summary>
    ''' Deletes every file in the program's temp folder, where logos are copied, and reports how
    ''' many there were and their size.
    ''' </summary>
    Private Sub tsMnuCleanupTempFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuCleanupTempFiles.Click
        If My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\temp\") Then
            Dim totalFileSizeDeleted As Long = 0
            Dim totalFileCountDeleted As Int32 = 0
            For Each tempFileName In My.Computer.FileSystem.GetFiles(Application.StartupPath & "\temp\")
                ' Each size is read before its file is deleted. The total is shown in whole
                ' kilobytes by integer division, so 5000 bytes reports 4 KB.
                totalFileSizeDeleted = totalFileSizeDeleted + My.Computer.FileSystem.GetFileInfo(tempFileName).Length
                totalFileCountDeleted = totalFileCountDeleted + 1
                My.Computer.FileSystem.DeleteFile(tempFileName)
            Next
            MessageBox.Show("I cleaned up my temporary files!" & vbNewLine & vbNewLine & "Total File(s): " & totalFileCountDeleted.ToString & vbNewLine & "Total Byte(s): " & FormatNumber(totalFileSizeDeleted \ 1024, 0) & " KB", "  Removing Temporary Files", MessageBoxButtons.OK)
        Else
            MessageBox.Show("Looks like your good to go! No temp path has even been found which could mean you deleted it or haven't used the program to add an logo image to your extracted images yet.", "  Removing Temporary Files", MessageBoxButtons.OK)
            'does not exist
        End If
    End Sub

    Private Event extraction_ErrorEvent(ByVal errorMessage As String)
    Private Event extraction_FinishedExtraction(ByVal errorMessage As String)

    ''' <summary>
    ''' Any message other than "No breaking errors" marks the run as not finished; the cancel button
    ''' raises it with its own message.
    ''' </summary>
    Private Sub ffmpegErrorEvent(ByVal errorMessage As String) Handles Me.extraction_ErrorEvent
        If errorMessage = "No breaking errors" Then
            extraction_FinishedCorrectly = True
        Else
            extraction_FinishedCorrectly = False
        End If
    End Sub

    ''' <summary>
    ''' Renders a line of text in a chosen font and colour to a PNG image. A scratch 100x100 bitmap
    ''' serves only to measure the text, and the real bitmap is then made at the measured size.
    ''' </summary>
    Private Sub tsMnuCreateCustomTextWatermark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuCreateCustomTextWatermark.Click
        Dim textToWatermark As String
        ' text to be used for watermark
        textToWatermark = InputBox("What is the text (for instace: timestamp or title and so on) you want to use as a watermark?", "  Watermark Text", DateAndTime.Now.ToString)
        If String.IsNullOrEmpty(textToWatermark) = True Then
        Else
            ' select font to be used
            Dim fontDialogSelect As New FontDialog
            ' The colour comes from the separate ColorDialog below, so the font dialog's own
            ' colour choice is hidden.
            fontDialogSelect.ShowColor = False
            fontDialogSelect.ShowEffects = True
            If fontDialogSelect.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim watermarkFont As Font
                watermarkFont = fontDialogSelect.Font
                Dim colorDialogSelect As New ColorDialog
                If colorDialogSelect.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim watermarkBrush As New SolidBrush(colorDialogSelect.Color)
                    Dim intialImageRect As New Rectangle
                    Dim intialImage As New Bitmap(100, 100)
                    Dim objgraphics As Graphics
                    Dim newImageSize As SizeF
                    objgraphics = Graphics.FromImage(intialImage)
                    newImageSize = objgraphics.MeasureString(textToWatermark, watermarkFont)
                    objgraphics.Dispose()
                    intialImage.Dispose()
                    ' ToSize truncates the measured size to whole pixels. A new Bitmap starts
                    ' fully transparent, so only the text is drawn on it.
                    intialImage = New Bitmap(newImageSize.ToSize.Width, newImageSize.ToSize.Height)
                    objgraphics = Graphics.FromImage(intialImage)

                    objgraphics.DrawString(textToWatermark, watermarkFont, watermarkBrush, 0, 0)
                    intialImage.Save("c:\ffmpeg\newImg.png", System.Drawing.Imaging.ImageFormat.Png)
                    objgraphics.Dispose()
                    intialImage.Dispose()
                    watermarkBrush.Dispose()

                End If
            End If
        End If

    End Sub

    Private Sub tsMnuDisplayAllPrompts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuDisplayAllPrompts.Click
        ' Saved to My.Settings as soon as the item is clicked, and the form's Load reads it back.
        My.Settings.showAllMessagePrompts = tsMnuDisplayAllPrompts.Checked
    End Sub

    Private Sub tsMnuCloseOnEscapeKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuCloseOnEscapeKey.Click
        ' Saved the same way; the form's Load restores the check mark from it.
        My.Settings.escapeKeyToExitProgram = sender.checked
    End Sub

End Class
