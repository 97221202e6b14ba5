Imports System.Reflection
Imports SimpleVideoToImageExtraction

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens the program's main window as the program does, with My.Settings at their defaults, in
''' a folder of its own with a 10-second 320x240 test video made by ffmpeg. The video is gray and
''' brightens with time, so that a frame tells the second it was taken from.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable
    Friend Shared ReadOnly Settings As Global.SimpleVideoToImageExtraction.My.MySettings = Global.SimpleVideoToImageExtraction.My.MySettings.Default
    Friend Form As frmExtractThumbnails
    Protected ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "svtie-" & Guid.NewGuid().ToString("N"))
    Protected ReadOnly Video As String = IO.Path.Combine(Folder, "test video.mp4")

    Protected Sub New()
        IO.Directory.CreateDirectory(Folder)
        ' Mono's file dialogs open on the Desktop folder, and refuse a typed path while it is missing.
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
        Ffmpeg("-f lavfi -i nullsrc=s=320x240:r=25:d=10,geq=lum=20*T+10:cb=128:cr=128 -pix_fmt yuv420p """ & Video & """")
        For Each setting As Configuration.SettingsProperty In Settings.Properties
            Settings(setting.Name) = ComponentModel.TypeDescriptor.GetConverter(setting.PropertyType).ConvertFromInvariantString(CStr(setting.DefaultValue))
        Next
        Settings.Save()
        Form = New frmExtractThumbnails()
        Form.Show()
        Pump(Function() Form.Visible)
        ' As under a debugger: a control touched from another thread than its own fails the test.
        Control.CheckForIllegalCrossThreadCalls = True
    End Sub

    ''' <summary>Closes the window and opens it again, as when the program is started anew.</summary>
    Protected Sub Restart()
        Form.Close()
        Form = New frmExtractThumbnails()
        Form.Show()
        Pump(Function() Form.Visible)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
        IO.Directory.Delete(Folder, True)
    End Sub

    Protected Shared Sub Ffmpeg(arguments As String)
        Using p = Process.Start(New ProcessStartInfo("ffmpeg", "-v error -y " & arguments) With {.UseShellExecute = False})
            p.WaitForExit()
        End Using
    End Sub

    ''' <summary>Lets the window work until the condition holds; fails after the time is up.</summary>
    Protected Shared Sub Pump(condition As Func(Of Boolean), Optional seconds As Integer = 30)
        Dim deadline = DateTime.Now.AddSeconds(seconds)
        Do Until condition()
            Assert.True(DateTime.Now < deadline, "timed out")
            Application.DoEvents()
            Threading.Thread.Sleep(1)
        Loop
    End Sub

    ''' <summary>A private field of the form, read by name.</summary>
    Protected Function Field(name As String) As Object
        Return GetType(frmExtractThumbnails).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Form)
    End Function

    ''' <summary>The second of the test video that an extracted frame shows.</summary>
    Protected Shared Function Second(frame As String) As Double
        Using image As New Drawing.Bitmap(frame)
            Return (image.GetPixel(image.Width \ 2, image.Height \ 2).R / 1.164 + 6) / 20
        End Using
    End Function

    ''' <summary>Chooses the source with Select Source, as a person would, and waits for its probe.</summary>
    Protected Sub SelectSource(path As String)
        Using New Dialogs(Dialogs.Choose(path))
            Form.tsBtnSelectVideo.PerformClick()
            Pump(Function() Form.tssLblStatus.Text.Contains("loaded") OrElse Form.tssLblStatus.Text.Contains("ready"))
        End Using
    End Sub

    ''' <summary>Chooses the destination with Where to Save.</summary>
    Protected Sub SaveTo(path As String)
        Using New Dialogs(Dialogs.Choose(path))
            Form.tsMnuSaveThumbnailFolder.PerformClick()
        End Using
    End Sub

    ''' <summary>Clicks Extract and lets the window work until the run has ended.</summary>
    Protected Sub Extract()
        Form.tsBtnExtractThumbnails.PerformClick()
        Pump(Function() Not Form.bgExtract.IsBusy AndAlso Not CBool(Field("extraction_StillRunning")))
    End Sub

    ''' <summary>The files of the folder whose names fit the pattern, in order.</summary>
    Protected Function Frames(pattern As String) As String()
        Return IO.Directory.GetFiles(Folder, pattern).OrderBy(Function(f) f).ToArray()
    End Function
End Class

''' <summary>
''' Answers the dialogs that the form's handlers open, as a person would: each modal window that
''' appears is handed to the next answer in turn, on the window's own thread. A dialog with no
''' answer left is closed. The captions and messages of all dialogs are kept for the test.
''' </summary>
Friend Class Dialogs
    Implements IDisposable
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
    Private ReadOnly answers As Queue(Of Action(Of Form))
    Private ReadOnly answered As New List(Of Form)
    Private ReadOnly seen As New Dictionary(Of Form, DateTime)
    Public ReadOnly Captions As New List(Of String)
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly poller As Threading.Timer

    Public Sub New(ParamArray answers As Action(Of Form)())
        Me.answers = New Queue(Of Action(Of Form))(answers)
        poller = New Threading.Timer(AddressOf Answer, Nothing, 200, 100)
    End Sub

    Private Sub Answer(state As Object)
        SyncLock answered
            Dim open As Form()
            Try
                open = Application.OpenForms.Cast(Of Form)().ToArray()
            Catch ex As InvalidOperationException
                Return
            End Try
            For Each dialog In open
                If Not dialog.Modal OrElse Not dialog.Visible OrElse answered.Contains(dialog) Then Continue For
                ' A dialog is answered once it has been seen for a while, when it has settled.
                If Not seen.ContainsKey(dialog) Then seen(dialog) = DateTime.Now
                If DateTime.Now - seen(dialog) > TimeSpan.FromMilliseconds(300) Then
                    answered.Add(dialog)
                    Captions.Add(dialog.Text.Trim())
                    Dim message = dialog.GetType().GetField("msgbox_text", Hidden)
                    Messages.Add(If(message Is Nothing, "", CStr(message.GetValue(dialog))))
                    Dim reply As Action(Of Form) = If(answers.Count > 0, answers.Dequeue(), Sub(d As Form) d.Close())
                    dialog.BeginInvoke(Sub() reply(dialog))
                End If
            Next
        End SyncLock
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        poller.Dispose()
    End Sub

    Private Shared Iterator Function All(parent As Control) As IEnumerable(Of Control)
        For Each child As Control In parent.Controls
            Yield child
            For Each grandchild In All(child)
                Yield grandchild
            Next
        Next
    End Function

    ''' <summary>Clicks the dialog's button that bears this text.</summary>
    Public Shared Function Click(button As String) As Action(Of Form)
        Return Sub(dialog) All(dialog).OfType(Of Button)().First(Function(b) b.Text = button).PerformClick()
    End Function

    ''' <summary>Types the text into an input box and clicks OK.</summary>
    Public Shared Function Type(text As String) As Action(Of Form)
        Return Sub(dialog)
                   All(dialog).OfType(Of TextBox)().First().Text = text
                   Click("OK")(dialog)
               End Sub
    End Function

    ''' <summary>Types the path as the file name of a file dialog and clicks its Open or Save button.</summary>
    Public Shared Function Choose(path As String) As Action(Of Form)
        Return Sub(dialog)
                   Dim fileDialog = dialog.GetType().GetField("owner", Hidden).GetValue(dialog)
                   Dim part = Function(name As String) CType(GetType(FileDialog).GetField(name, Hidden).GetValue(fileDialog), Control)
                   part("fileNameComboBox").Text = path
                   CType(part("openSaveButton"), Button).PerformClick()
               End Sub
    End Function
End Class
