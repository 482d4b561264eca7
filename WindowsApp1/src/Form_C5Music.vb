Public Class Form_C5Music
    ''' <summary>
    ''' Shows a C5Music state: the audio file number, the play state (0 playing, 1 paused, any
    ''' other value raw, as Form1.Parsing_Data_Content words them) and the volume.
    ''' </summary>
    Public Sub Set_C5Music_Show_status(ByVal file_num As Integer, ByVal play_state As Integer, ByVal volume As Integer)
        TextBox_File.Text = file_num
        Select Case play_state
            Case 0
                TextBox_State.Text = "音频播放中"
            Case 1
                TextBox_State.Text = "音频暂停"
            Case Else
                TextBox_State.Text = $"音频状态：{play_state:X}"
        End Select
        TextBox_Volume.Text = volume
    End Sub
End Class
