''' <summary>
''' Checks that Open Image Folder opens the folder of the chosen destination, and warns when that
''' folder is gone. A fake explorer.exe is put first on PATH, and it records what the real one
''' lists, so the test can see which folder was opened.
''' </summary>
Public Class OpenImageFolderTests
    Inherits FormTest

    <Fact>
    Public Sub OpenImageFolderShowsTheDestinationFolderWhileItExists()
        Dim images = IO.Path.Combine(Folder, "images")
        IO.Directory.CreateDirectory(images)
        IO.File.WriteAllText(IO.Path.Combine(images, "shot001.jpg"), "")
        SaveTo(IO.Path.Combine(images, "shot.jpg"))

        ' A script first on PATH hands on to the explorer.exe after it and keeps what that lists.
        Dim listing = IO.Path.Combine(Folder, "listing.txt")
        ' The script drops the first PATH entry, its own folder, before calling explorer.exe
        ' again, so the call reaches the next one on PATH instead of looping.
        IO.File.WriteAllText(IO.Path.Combine(Folder, "explorer.exe"), "#!/bin/sh" & vbLf & "PATH=""${PATH#*:}"" explorer.exe ""$@"" > """ & listing & """" & vbLf)
        Process.Start("chmod", "+x " & IO.Path.Combine(Folder, "explorer.exe")).WaitForExit()
        Dim path = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", Folder & ":" & path)
        Try
            Form.tsBtnOpenImageFolder.PerformClick()
            Pump(Function() IO.File.Exists(listing) AndAlso IO.File.ReadAllText(listing).Contains("shot001.jpg"))
        Finally
            ' PATH is restored even if the wait times out, so later tests start with their usual
            ' PATH.
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
        Assert.Contains(images, IO.File.ReadAllText(listing))

        ' Once the folder is deleted, the button shows a warning instead of opening anything.
        IO.Directory.Delete(images, True)
        Using dialogs As New Dialogs(Dialogs.Click("OK"))
            Form.tsBtnOpenImageFolder.PerformClick()
            Assert.Equal({"File Doesn't Exist..."}, dialogs.Captions)
        End Using
    End Sub
End Class
