''' <summary>
''' Checks the watermark option: a 20x20 red png logo is drawn on every extracted frame at the
''' chosen corner or at a custom x:y position. It also checks that a bad position entry is refused,
''' that Extract stops when no logo is set, and that the temp copies can be cleaned up. Frames are
''' checked by testing single pixels for red.
''' </summary>
Public Class WatermarkTests
    Inherits FormTest
    Private ReadOnly Logo As String = IO.Path.Combine(Folder, "logo.png")
    ''' <summary>
    ''' Choosing the logo copies it into this temp folder next to the program.
    ''' </summary>
    Private ReadOnly Temp As String = IO.Path.Combine(Application.StartupPath, "temp")

    Public Sub New()
        ' This turns prompts off, as the defaults leave them on.
        Form.tsMnuDisplayAllPrompts.PerformClick()
        Using image As New Drawing.Bitmap(20, 20)
            Using paint = Drawing.Graphics.FromImage(image)
                paint.Clear(Drawing.Color.Red)
            End Using
            image.Save(Logo, Drawing.Imaging.ImageFormat.Png)
        End Using
    End Sub

    Private Sub IncludeTheLogo()
        Using New Dialogs(Dialogs.Choose(Logo))
            Form.tsMnuIncludeWatermarkImage.PerformClick()
        End Using
    End Sub

    ''' <summary>Extracts again and tells whether each frame shows the logo at (x, y) and not at the second point.</summary>
    Private Sub AssertLogoAt(x As Integer, y As Integer, notX As Integer, notY As Integer)
        ' Old frames are removed first, so each check sees only the frames from its own run.
        For Each frame In Frames("shot*.png")
            IO.File.Delete(frame)
        Next
        Extract()
        Dim written = Frames("shot*.png")
        Assert.NotEmpty(written)
        For Each frame In written
            Using image As New Drawing.Bitmap(frame)
                Assert.True(IsRed(image.GetPixel(x, y)))
                Assert.False(IsRed(image.GetPixel(notX, notY)))
            End Using
        Next
    End Sub

    Private Shared Function IsRed(pixel As Drawing.Color) As Boolean
        Return pixel.R > 200 AndAlso pixel.G < 60 AndAlso pixel.B < 60
    End Function

    <Fact>
    Public Sub TheLogoIsDrawnOnEveryFrameAtTheChosenLocation()
        SelectSource(Video)
        SaveTo(IO.Path.Combine(Folder, "shot.png"))
        IncludeTheLogo()
        ' In the default location the logo covers (290,210) but not (310,230), so it sits near the
        ' bottom-right of the 320x240 frame, short of the edge.
        AssertLogoAt(290, 210, 310, 230)

        Form.tsCmbWatermarkLocation.SelectedIndex = 0
        ' The first location puts the logo's corner exactly at (10,10), since (9,9) stays clear.
        AssertLogoAt(10, 10, 9, 9)

        Using New Dialogs(Dialogs.Type("100:120"))
            ' The last location asks for a custom x:y position.
            Form.tsCmbWatermarkLocation.SelectedIndex = 5
        End Using
        Assert.Equal("You selected the logo location to be | 100:120", Form.tssLblStatus.Text)
        AssertLogoAt(100, 120, 99, 119)
    End Sub

    <Fact>
    Public Sub ACustomLocationNeedsOneColonBetweenTwoValues()
        ' Another item is chosen first, so choosing the custom entry is a change that opens its
        ' input box.
        Form.tsCmbWatermarkLocation.SelectedIndex = 4
        Using New Dialogs(Dialogs.Type("10:20:30"))
            Form.tsCmbWatermarkLocation.SelectedIndex = 5
        End Using
        Assert.Equal("You specified an invalid logo/watermark location", Form.tssLblStatus.Text)
        ' After a refused entry, the position is the center value.
        Assert.Equal(Field("extraction_WatermarkmageCenter"), Field("extraction_WatermarkImagePosition"))

        Form.tsCmbWatermarkLocation.SelectedIndex = 4
        Using New Dialogs(Dialogs.Type("abc"))
            Form.tsCmbWatermarkLocation.SelectedIndex = 5
        End Using
        Assert.Equal(Field("extraction_WatermarkmageCenter"), Field("extraction_WatermarkImagePosition"))
    End Sub

    <Fact>
    Public Sub WithoutALogoExtractAsksForOneAndRunsNothing()
        SelectSource(Video)
        SaveTo(IO.Path.Combine(Folder, "shot.jpg"))
        ' The first Cancel dismisses the logo file dialog, so no logo is set, and the second
        ' dismisses the warning raised by Extract.
        Using dialogs As New Dialogs(Dialogs.Click("Cancel"), Dialogs.Click("Cancel"))
            Form.tsMnuIncludeWatermarkImage.PerformClick()
            Form.tsBtnExtractThumbnails.PerformClick()
            Assert.Equal("No Watermark Image Selected...", dialogs.Captions(1))
        End Using
        Assert.Equal("Looks like you want to add a logo but i'm not finding your image!", Form.tssLblStatus.Text)
        ' No ffmpeg process was ever created.
        Assert.Null(Field("ffmpegProcess"))
        Assert.True(Form.tsBtnExtractThumbnails.Enabled)
    End Sub

    <Fact>
    Public Sub CleanUpTempFilesEmptiesTheTempFolderAndReportsWhatItRemoved()
        IncludeTheLogo()
        Dim copies = IO.Directory.GetFiles(Temp)
        Assert.Contains(IO.Path.Combine(Temp, "logo.png"), copies)
        ' The expected size is the copies' total in bytes divided by 1024, rounded down.
        Dim kilobytes = copies.Sum(Function(f) New IO.FileInfo(f).Length) \ 1024
        Using dialogs As New Dialogs(Dialogs.Click("OK"), Dialogs.Click("OK"))
            Form.tsMnuCleanupTempFiles.PerformClick()
            ' Running the cleanup a second time finds the folder empty and reports no files.
            Form.tsMnuCleanupTempFiles.PerformClick()
            Assert.Contains("Total File(s): " & copies.Length & vbNewLine & "Total Byte(s): " & kilobytes & " KB", dialogs.Messages(0))
            Assert.Contains("Total File(s): 0", dialogs.Messages(1))
        End Using
        Assert.Empty(IO.Directory.GetFiles(Temp))
    End Sub
End Class
