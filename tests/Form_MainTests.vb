' Drives Form_Main as a user does: its buttons, its file dialogs and drag-and-drop on the window,
' with the real ffmpeg through stubs/ffmpeg.exe on PATH; ffprobe reads what it made.
Public Class Form_MainTests
    Implements IDisposable

    Const AutoText As String = "自動（元ファイルのフォルダに出力します）"
    ''' <summary>
    ''' Each test gets a fresh random folder under the temp path, because xUnit builds a new
    ''' instance of the class for every test and disposes it afterwards.
    ''' </summary>
    ReadOnly Dir As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    ReadOnly Input As String = IO.Path.Combine(Dir, "in.avi")
    ''' <summary>
    ''' Main is built during field initialisation, before the constructor body creates the folder
    ''' and in.avi.
    ''' </summary>
    ReadOnly Main As New Form_Main

    ' Mono's file dialogs refuse a file while the folder that they open in, the last one used or
    ' else the desktop, is missing.
    Shared Sub New()
        ' A shared constructor runs once, before the first instance, so the desktop folder exists
        ' before any dialog opens.
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", IO.Path.GetTempPath())
    End Sub

    Public Sub New()
        IO.Directory.CreateDirectory(Dir)
        ' Relative names such as in.avi, pronama.png and corner.rgb resolve in Dir, and the ffmpeg
        ' processes started by Run inherit this directory.
        Environment.CurrentDirectory = Dir
        ' The source is one second of 64x48 blue video at 25 fps with a sine tone, and the
        ' expected probe results depend on it.
        Run("ffmpeg", "-f lavfi -i color=c=blue:size=64x48:rate=25:duration=1 -f lavfi -i sine=duration=1 in.avi")
        Main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Main.Close()
        IO.Directory.Delete(Dir, True)
    End Sub

    Function Find(Name As String) As Object
        ' The search includes nested controls. The result is an Object, so callers use Text,
        ' Checked or PerformClick late-bound. A missing name throws instead of returning Nothing.
        Return Main.Controls.Find(Name, True)(0)
    End Function

    Shared Function Run(File As String, Arg As String) As String
        ' Every call is prefixed with "-v error" so that stdout carries only what ffprobe was
        ' asked to print. Only stdout is redirected.
        Using P = Process.Start(New ProcessStartInfo(File, "-v error " & Arg) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' Reading to the end before WaitForExit keeps a full pipe from blocking the child
            ' while this thread waits on it.
            Dim Out = P.StandardOutput.ReadToEnd()
            P.WaitForExit()
            Return Out
        End Using
    End Function

    ''' <summary>
    ''' Yields every descendant depth-first, parent before children, but not Parent itself.
    ''' </summary>
    Shared Iterator Function All(Parent As Control) As IEnumerable(Of Control)
        For Each C As Control In Parent.Controls
            Yield C
            For Each D In All(C)
                Yield D
            Next
        Next
    End Function

    ' Clicks the button, and in the file dialog that it opens types Path and accepts, or cancels
    ' when Path is Nothing.
    Sub ClickWithDialog(Button As String, Path As String)
        ' The timer must start before the click, because PerformClick does not return while the
        ' modal dialog is open. Its ticks then run inside the dialog's own message loop.
        Dim T As New Timer With {.Interval = 100}
        AddHandler T.Tick,
            Sub()
                For Each Dialog As Form In Application.OpenForms
                    If Dialog Is Main Then Continue For
                    ' Stopping first keeps later ticks from acting on the same dialog again.
                    T.Stop()
                    If Path Is Nothing Then Dialog.CancelButton.PerformClick() : Return
                    ' The first combo box with the DropDown style is taken as the file name field.
                    All(Dialog).OfType(Of ComboBox).First(Function(C) C.DropDownStyle = ComboBoxStyle.DropDown).Text = Path
                    CType(Dialog.AcceptButton, Button).PerformClick()
                    Return
                Next
            End Sub
        T.Start()
        Find(Button).PerformClick()
    End Sub

    Function Raise(Method As String, Data As DataObject) As DragDropEffects
        ' The effect starts as None, so a handler that refuses the data leaves it None.
        Dim E As New DragEventArgs(Data, 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        ' OnDragEnter and OnDragDrop are protected members of Control, so reflection calls them on
        ' Main and runs its handlers without a real drag.
        GetType(Control).GetMethod(Method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main, {E})
        Return E.Effect
    End Function

    ' Drops Input on the window, ticks the named options and clicks Go. Go returns while ffmpeg
    ' runs; Output is complete once ffprobe can read its streams.
    Function Convert(Output As String, ParamArray Options As String()) As String
        Raise("OnDragDrop", New DataObject(DataFormats.FileDrop, {Input}))
        For Each O In Options
            Find(O).Checked = True
        Next
        Find("Button_Go").PerformClick()
        ' Polls up to 300 times, 200 ms apart, so about 60 seconds plus probe time, then gives up
        ' with "" so the caller's assertion fails.
        For i = 1 To 300
            ' csv with p=0 prints one line per stream and leaves out fields the stream lacks, as
            ' the audio line "aac,LC,0/0" shows.
            Dim Streams = Run("ffprobe", "-show_entries stream=codec_name,profile,width,height,pix_fmt,r_frame_rate -of csv=p=0 """ & Output & """")
            ' CR characters are stripped so results compare equal to the vbLf-only expectations.
            If Streams <> "" Then Return Streams.Replace(vbCr, "")
            Threading.Thread.Sleep(200)
        Next
        Return ""
    End Function

    <Fact>
    Sub StartShowsPlaceholdersAndDisablesGo()
        Assert.Equal("（元ファイル）参照をクリックするか、ここにファイルをドロップ", Find("Label_InPath").Text)
        Assert.Equal(AutoText, Find("Label_OutPath").Text)
        Assert.False(Find("Button_Go").Enabled)
        Assert.Equal("元ファイルを" & vbCrLf & "指定してください", Find("Button_Go").Text)
    End Sub

    <Fact>
    Sub BrowseInputTakesChosenFileOrNothingOnCancel()
        ClickWithDialog("Button_Input", Nothing)
        Assert.False(Find("Button_Go").Enabled)
        ClickWithDialog("Button_Input", Input)
        Assert.Equal(Input, Find("Label_InPath").Text)
        Assert.True(Find("Button_Go").Enabled)
        Assert.Equal("変換開始", Find("Button_Go").Text)
    End Sub

    <Fact>
    Sub DropTakesFirstFileAndRefusesOtherData()
        Assert.Equal(DragDropEffects.None, Raise("OnDragEnter", New DataObject(DataFormats.Text, "in.avi")))
        ' The list holds Input first and a folder second, and the drop is expected to take only
        ' the first.
        Dim Files As New DataObject(DataFormats.FileDrop, {Input, Dir})
        Assert.Equal(DragDropEffects.Copy, Raise("OnDragEnter", Files))
        Raise("OnDragDrop", Files)
        Assert.Equal(Input, Find("Label_InPath").Text)
        Assert.True(Find("Button_Go").Enabled)
    End Sub

    <Fact>
    Sub BrowseOutputSendsMp4ToChosenPath()
        Dim Chosen = IO.Path.Combine(Dir, "chosen.mp4")
        ClickWithDialog("Button_Output", Chosen)
        Assert.Equal(Chosen, Find("Label_OutPath").Text)
        Assert.StartsWith("h264", Convert(Chosen))
        ' The chosen path replaces the default name Input & "-Twitter.mp4", so no file is written
        ' beside the input.
        Assert.False(IO.File.Exists(Input & "-Twitter.mp4"))
    End Sub

    <Fact>
    Sub AutoSendsMp4BesideInputAgain()
        ClickWithDialog("Button_Output", IO.Path.Combine(Dir, "chosen.mp4"))
        Find("Button_Auto").PerformClick()
        Assert.Equal(AutoText, Find("Label_OutPath").Text)
        Assert.StartsWith("h264", Convert(Input & "-Twitter.mp4"))
    End Sub

    <Fact>
    Sub GoConvertsForTwitterAndResetsForm()
        ' Size 64,48 and rate 25/1 come from the source. Once the output exists, the form has
        ' already disabled Go and reset the output label.
        Assert.Equal("h264,Constrained Baseline,64,48,yuv420p,25/1" & vbLf & "aac,LC,0/0" & vbLf, Convert(Input & "-Twitter.mp4"))
        Assert.False(Find("Button_Go").Enabled)
        Assert.Equal(AutoText, Find("Label_OutPath").Text)
    End Sub

    <Theory>
    <InlineData("RadioButton_1", "48,64")>
    <InlineData("RadioButton_2", "48,64")>
    <InlineData("RadioButton_3", "64,48")>
    Sub RotationSwapsSidesOnlyForQuarterTurns(Radio As String, Size As String)
        ' RadioButton_1 and RadioButton_2 turn 64x48 into 48x64, while RadioButton_3 keeps 64,48.
        Assert.StartsWith("h264,Constrained Baseline," & Size & ",", Convert(Input & "-Twitter.mp4", Radio))
    End Sub

    <Theory>
    <InlineData("RadioButton_0", True)>
    <InlineData("RadioButton_1", False)>
    Sub WatermarkIsOverlaidOnlyWithoutRotation(Radio As String, Overlaid As Boolean)
        ' The 16x16 red image is written into Dir as pronama.png.
        Run("ffmpeg", "-f lavfi -i color=c=red:size=16x16 -frames:v 1 pronama.png")
        Convert(Input & "-Twitter.mp4", "CheckBox_Watermark", Radio)
        ' In rgb24 raw output, byte 0 is the red value of the top-left pixel. It is near 0 in the
        ' blue source and above 200 where the red image covers it.
        Run("ffmpeg", "-i in.avi-Twitter.mp4 -vf crop=2:2:0:0 -frames:v 1 -pix_fmt rgb24 -f rawvideo corner.rgb")
        Assert.Equal(Overlaid, IO.File.ReadAllBytes("corner.rgb")(0) > 200)
    End Sub

    <Fact>
    Sub NoAudioAnd30fpsDropSoundAndForceFrameRate()
        ' Only a video line is expected, because there is no audio stream, and the rate is 30/1
        ' instead of the source's 25/1.
        Assert.Equal("h264,Constrained Baseline,64,48,yuv420p,30/1" & vbLf, Convert(Input & "-Twitter.mp4", "CheckBox_NoAudio", "CheckBox_30fps"))
    End Sub
End Class
