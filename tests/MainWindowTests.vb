Imports SimpleVideoToImageExtraction

Public Class MainWindowTests
    Inherits FormTest

    <Fact>
    Public Sub TheWindowShowsItsImagesHelpAndTheSavedSettings()
        Assert.NotNull(Form.tsBtnExtractThumbnails.Image)
        Assert.NotNull(Form.tsMnuAboutProgram.Image)
        Assert.NotNull(Form.Icon)
        Assert.Contains("Hours:Minutes:Seconds", Form.helpCTL.GetHelpString(Form.dtStartTime))
        Assert.Contains("0 (zero)", Form.helpCTL.GetHelpString(Form.numExtractionDuration))
        Assert.True(Form.tsMnuDisplayAllPrompts.Checked)

        ' Writing the setting, saving it and reloading it stands for a fresh start, and the new
        ' window picks it up when it is built.
        Settings.showAllMessagePrompts = False
        Settings.Save()
        Settings.Reload()
        Using again As New frmExtractThumbnails()
            again.Show()
            Assert.False(again.tsMnuDisplayAllPrompts.Checked)
            ' Close on Escape is on by default and is not affected by the prompts setting.
            Assert.True(again.tsMnuCloseOnEscapeKey.Checked)
        End Using
    End Sub
End Class
