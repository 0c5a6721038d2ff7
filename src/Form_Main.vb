''' <summary>
''' Windows form that builds an ffmpeg command line from a chosen input file and option controls,
''' then launches ffmpeg.exe to re-encode the file as H.264 baseline MP4. The input and output paths
''' live in label texts, which Button_Go_Click reads back directly. Bool_AutoOutput decides whether
''' the output label is used or a name is derived from the input. Reset_Path and Set_Path switch the
''' convert button so it is enabled only after a file has been picked by dialog or drop. Each launch
''' resets the form.
''' </summary>
Public Class Form_Main
    Dim OpenDialog As New OpenFileDialog
    Dim SaveDialog As New SaveFileDialog
    ''' <summary>
    ''' True means the output name is derived from the input path; it becomes False only when a save
    ''' location is chosen.
    ''' </summary>
    Dim Bool_AutoOutput As Boolean = True
    Private Sub Form_Main_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Initial_Dialogs()
        Reset_Path()
    End Sub
    Private Sub Reset_Path()
        Label_InPath.Text = "（元ファイル）参照をクリックするか、ここにファイルをドロップ"
        Reset_Path_Output()
        Button_Go.Enabled = False
        Button_Go.Text = "元ファイルを" & vbCrLf & "指定してください"
    End Sub
    ''' <summary>
    ''' Restores automatic output; it is called both by the auto button and by Reset_Path.
    ''' </summary>
    Private Sub Reset_Path_Output()
        Label_OutPath.Text = "自動（元ファイルのフォルダに出力します）"
        Bool_AutoOutput = True
    End Sub
    Private Sub Set_Path()
        Button_Go.Enabled = True
        Button_Go.Text = "変換開始"
    End Sub
    Private Sub Initial_Dialogs()
        OpenDialog.Title = "変換したいファイルを指定してください"
        OpenDialog.RestoreDirectory = True
        OpenDialog.CheckPathExists = True

        SaveDialog.FileName = "Twitter.mp4"
        SaveDialog.Filter = "MP4ファイル(*.mp4)|*.mp4"
        SaveDialog.Title = "保存先のファイルを指定してください"
        SaveDialog.RestoreDirectory = True
        SaveDialog.OverwritePrompt = True
        SaveDialog.CheckPathExists = True
    End Sub
    Private Sub Button_Input_Click(sender As Object, e As EventArgs) Handles Button_Input.Click
        If OpenDialog.ShowDialog = DialogResult.OK Then
            Label_InPath.Text = OpenDialog.FileName
            Set_Path()
        End If
    End Sub

    Private Sub Button_Output_Click(sender As Object, e As EventArgs) Handles Button_Output.Click
        If SaveDialog.ShowDialog() = DialogResult.OK Then
            Label_OutPath.Text = SaveDialog.FileName
            Bool_AutoOutput = False
        End If
    End Sub

    Private Sub Button_Auto_Click(sender As Object, e As EventArgs) Handles Button_Auto.Click
        Reset_Path_Output()
    End Sub

    Private Sub Button_Go_Click(sender As Object, e As EventArgs) Handles Button_Go.Click
        ' -y makes ffmpeg overwrite an existing output without asking, and the quotes keep paths
        ' with spaces as one argument.
        Dim Arg As String = "-y -i """ & Label_InPath.Text & """ "
        If RadioButton_1.Checked Then
            Arg &= "-vf transpose=1 "
        ElseIf RadioButton_2.Checked Then
            Arg &= "-vf transpose=2 "
        ElseIf RadioButton_3.Checked Then
            Arg &= "-vf hflip,vflip "
        End If

        ' The overlay is added only when RadioButton_0 is also checked; the second input image is
        ' placed at the top-left corner (0:0).
        If CheckBox_Watermark.Checked And RadioButton_0.Checked Then
            Arg &= "-i pronama.png -filter_complex overlay=0:0 "
        End If


        If CheckBox_NoAudio.Checked Then
            Arg &= "-an "
        Else
            Arg &= "-acodec aac -ab 128k "
        End If

        If CheckBox_30fps.Checked Then
            Arg &= "-r 30 "
        End If

        ' The opening quote here is closed after the output path appended below.
        Arg &= " -vcodec libx264 -profile:v baseline -pix_fmt yuv420p """
        If Bool_AutoOutput Then
            ' The suffix is appended to the full input name, so C:\v\a.mov becomes
            ' C:\v\a.mov-Twitter.mp4 in the same folder.
            Arg &= Label_InPath.Text & "-Twitter.mp4"""
        Else
            Arg &= Label_OutPath.Text & """"
        End If
        Dim ffmpeg As New System.Diagnostics.ProcessStartInfo With {
                    .FileName = "ffmpeg.exe",
                    .Arguments = Arg,
                    .ErrorDialog = True
                    }
        ' Start may return Nothing, hence ?.; the handle is disposed at once, so the form neither
        ' waits for ffmpeg nor checks its result.
        System.Diagnostics.Process.Start(ffmpeg)?.Dispose()
        ' This runs right after launch, so the convert button stays disabled until a new input is
        ' chosen.
        Reset_Path()
    End Sub

    Private Sub Form_Main_DragEnter(sender As Object, e As DragEventArgs) Handles Me.DragEnter

        ' Only file drops show the copy cursor; other data is refused.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub
    Private Sub Form_Main_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop
        Dim FilePath As String()
        FilePath = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        ' Only the first of several dropped files is used.
        Label_InPath.Text = FilePath(0)
        Set_Path()
    End Sub
End Class
