''' <summary>
''' Holds the byte offsets of two bus frame layouts, the result codes for packet checks, and a
''' one-byte checksum. It also has debug helpers: console output gated by a module flag, and
''' coloured appending to or clearing of two rich text boxes on Form1. The second layout adds a
''' length byte at offset 5, which moves the later fields up by one.
''' </summary>
Module PELRETIA_INFO
    Public Enum PROCESS_RETURN
        Correct
        Check_Error
        DevType_Error
        Len_Error
        Cmd_Error
    End Enum
    Public Enum BUS_PKT
        ''' <summary>
        ''' Offsets in the first layout run from 0 to 7, so parameters start at byte 7.
        ''' </summary>
        PKT_ADD_FM = 0
        PKT_TYPE = PKT_ADD_FM + 1
        PKT_DevType = PKT_TYPE + 1
        PKT_ADD_TO = PKT_DevType + 1
        PKT_LEN = PKT_ADD_TO + 1
        PKT_CHKSUM = PKT_LEN + 1
        PKT_CMD = PKT_CHKSUM + 1
        PKT_PARA = PKT_CMD + 1
    End Enum
    Public Enum BUS_PKT2
        PKT_ADD_FM = 0
        PKT_TYPE = PKT_ADD_FM + 1
        PKT_DevType = PKT_TYPE + 1
        PKT_ADD_TO = PKT_DevType + 1
        PKT_LEN = PKT_ADD_TO + 1
        ''' <summary>
        ''' This byte moves the checksum to offset 6, the command to 7 and parameters to 8.
        ''' </summary>
        PKT_LEN_8 = PKT_LEN + 1
        PKT_CHKSUM = PKT_LEN_8 + 1
        PKT_CMD = PKT_CHKSUM + 1
        PKT_PARA = PKT_CMD + 1
    End Enum
    Public Enum DEBUG_WIN
        File_Info = 0
        Content_Info
    End Enum
    Dim DEBUG_PRINTF_EN As Byte = 1

    ''' <summary>
    ''' Sums the first datalen bytes modulo 256 and returns 255 minus that sum; for example, bytes
    ''' 10 and 250 sum to 4, giving 251. A datalen of 0 gives 255.
    ''' </summary>
    Public Function CheckSum(ByVal dataPacket() As Byte, ByVal datalen As Byte) As Byte
        Dim chksum As Integer
        Dim i As Integer

        For i = 0 To datalen - 1
            chksum += dataPacket(i)
            ' Masking on every step keeps the running sum within 0–255.
            chksum = chksum And &HFF
        Next

        CheckSum = 255 - chksum
    End Function

    Sub DEBUG_Printf(ByVal str As String)
        If (DEBUG_PRINTF_EN = 1) Then
            Console.WriteLine(str & vbCrLf)
        End If
    End Sub

    ''调试信息显示到信息框上去
    Sub Debug_Info_Display_On_Window(ByVal type As Byte, ByVal str As String, ByVal col As Drawing.Color)
        Select Case (type)
            Case DEBUG_WIN.File_Info
                If (Form1.CheckBox1.Checked) Then
                    ' Moving the caret to the end before setting the colour makes only the
                    ' appended text take col.
                    Form1.RichTextBox1.SelectionStart = Form1.RichTextBox1.TextLength
                    Form1.RichTextBox1.SelectionColor = col
                    Form1.RichTextBox1.AppendText(str & vbCrLf)
                End If
            Case DEBUG_WIN.Content_Info
                If (Form1.CheckBox2.Checked) Then
                    Form1.RichTextBox2.SelectionStart = Form1.RichTextBox2.TextLength
                    Form1.RichTextBox2.SelectionColor = col
                    Form1.RichTextBox2.AppendText(str & vbCrLf)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Clears the box even when its checkbox is unchecked; other type values do nothing.
    ''' </summary>
    Sub Debug_Display_Clear(ByVal type As Byte)
        Select Case (type)
            Case DEBUG_WIN.File_Info
                Form1.RichTextBox1.Clear()
            Case DEBUG_WIN.Content_Info
                Form1.RichTextBox2.Clear()
        End Select
    End Sub
End Module
