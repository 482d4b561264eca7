''' <summary>
''' Decodes PELRETIA_IO I/O-board packets into readable text and shows channel states on the form,
''' while keeping user-edited channel names in My.Settings. Parse_RelayData_Protocol_Content checks
''' a reply packet and picks one of three board layouts from its length byte. It unpacks the 2-bit
''' DI fields and the DO and relay bitmasks into the single shared Dev_State, then appends one line
''' per channel to the caller's string, using the Get_PELRETIA_IO_* functions to turn codes into
''' labels. Parse_ControlData_Protocol_Content only names the command in a request packet.
''' Set_C5IO_Show_Status splits three bitmasks into per-channel calls that colour the Relay, DO and
''' DI controls, and channel names are loaded into the text boxes on Load and written back on
''' FormClosing.
''' </summary>
Public Class Form_C5IO
    ''' <summary>
    ''' Command byte values as they appear at byte 6 of a control packet.
    ''' </summary>
    Enum CMD
        ''' <summary>
        ''' Parse_ControlData_Protocol_Content compares byte 6 of a request against these values; a
        ''' reply carries Reply_CMD (0xA0) in the same byte instead, which is how the two packet
        ''' kinds are told apart.
        ''' </summary>
        Inquire = &H20
        Set_Relay = &H21
        Set_Relay_Inching = &H22
        Set_DO = &H23
        Set_DO_Inching = &H24
        Set_DI = &H25
    End Enum

    ''' <summary>
    ''' Loop bounds for Set_C5IO_Show_Status; they match the cases handled by
    ''' Set_C5IO_Show_Relay_Status (1–20), Set_C5IO_Show_DO_Status (1–6) and Set_C5IO_Show_DI_Status
    ''' (1–7), so a bit past these counts is never drawn.
    ''' </summary>
    Dim C5IO_Relay_Num As UInt32 = 20
    Dim C5IO_DO_Num As UInt32 = 6
    Dim C5IO_DI_Num As UInt32 = 7
    ''' <summary>
    ''' Expected value of byte 2 of a reply; any other value makes Parse_RelayData_Protocol_Content
    ''' return 2 before anything is decoded.
    ''' </summary>
    Dim C5IO_PKT_Type As Byte = &HF1
    ''' <summary>
    ''' Expected value of byte 6 of a reply; any other value makes Parse_RelayData_Protocol_Content
    ''' return 4.
    ''' </summary>
    Dim Reply_CMD As Byte = &HA0

    ''' <summary>
    ''' Copies the 33 stored channel names (7 DI, 6 DO, 20 relay) into their text boxes; the form's
    ''' Load handler calls it so the labels show the names saved last time.
    ''' </summary>
    Public Sub Get_C5IO_TextBox_Name()
        TextBox_DI1.Text = My.Settings.DI_Name1
        TextBox_DI2.Text = My.Settings.DI_Name2
        TextBox_DI3.Text = My.Settings.DI_Name3
        TextBox_DI4.Text = My.Settings.DI_Name4
        TextBox_DI5.Text = My.Settings.DI_Name5
        TextBox_DI6.Text = My.Settings.DI_Name6
        TextBox_DI7.Text = My.Settings.DI_Name7
        TextBox_DO1.Text = My.Settings.DO_Name1
        TextBox_DO2.Text = My.Settings.DO_Name2
        TextBox_DO3.Text = My.Settings.DO_Name3
        TextBox_DO4.Text = My.Settings.DO_Name4
        TextBox_DO5.Text = My.Settings.DO_Name5
        TextBox_DO6.Text = My.Settings.DO_Name6
        TextBox_Relay1.Text = My.Settings.Relay_Name1
        TextBox_Relay2.Text = My.Settings.Relay_Name2
        TextBox_Relay3.Text = My.Settings.Relay_Name3
        TextBox_Relay4.Text = My.Settings.Relay_Name4
        TextBox_Relay5.Text = My.Settings.Relay_Name5
        TextBox_Relay6.Text = My.Settings.Relay_Name6
        TextBox_Relay7.Text = My.Settings.Relay_Name7
        TextBox_Relay8.Text = My.Settings.Relay_Name8
        TextBox_Relay9.Text = My.Settings.Relay_Name9
        TextBox_Relay10.Text = My.Settings.Relay_Name10
        TextBox_Relay11.Text = My.Settings.Relay_Name11
        TextBox_Relay12.Text = My.Settings.Relay_Name12
        TextBox_Relay13.Text = My.Settings.Relay_Name13
        TextBox_Relay14.Text = My.Settings.Relay_Name14
        TextBox_Relay15.Text = My.Settings.Relay_Name15
        TextBox_Relay16.Text = My.Settings.Relay_Name16
        TextBox_Relay17.Text = My.Settings.Relay_Name17
        TextBox_Relay18.Text = My.Settings.Relay_Name18
        TextBox_Relay19.Text = My.Settings.Relay_Name19
        TextBox_Relay20.Text = My.Settings.Relay_Name20
    End Sub
    ''' <summary>
    ''' Mirror of Get_C5IO_TextBox_Name: writes every text box back into the matching My.Settings
    ''' property. It only assigns the properties; nothing here calls My.Settings.Save.
    ''' </summary>
    Public Sub Save_C5IO_TextBox_Name()
        My.Settings.DI_Name1 = TextBox_DI1.Text
        My.Settings.DI_Name2 = TextBox_DI2.Text
        My.Settings.DI_Name3 = TextBox_DI3.Text
        My.Settings.DI_Name4 = TextBox_DI4.Text
        My.Settings.DI_Name5 = TextBox_DI5.Text
        My.Settings.DI_Name6 = TextBox_DI6.Text
        My.Settings.DI_Name7 = TextBox_DI7.Text
        My.Settings.DO_Name1 = TextBox_DO1.Text
        My.Settings.DO_Name2 = TextBox_DO2.Text
        My.Settings.DO_Name3 = TextBox_DO3.Text
        My.Settings.DO_Name4 = TextBox_DO4.Text
        My.Settings.DO_Name5 = TextBox_DO5.Text
        My.Settings.DO_Name6 = TextBox_DO6.Text
        My.Settings.Relay_Name1 = TextBox_Relay1.Text
        My.Settings.Relay_Name2 = TextBox_Relay2.Text
        My.Settings.Relay_Name3 = TextBox_Relay3.Text
        My.Settings.Relay_Name4 = TextBox_Relay4.Text
        My.Settings.Relay_Name5 = TextBox_Relay5.Text
        My.Settings.Relay_Name6 = TextBox_Relay6.Text
        My.Settings.Relay_Name7 = TextBox_Relay7.Text
        My.Settings.Relay_Name8 = TextBox_Relay8.Text
        My.Settings.Relay_Name9 = TextBox_Relay9.Text
        My.Settings.Relay_Name10 = TextBox_Relay10.Text
        My.Settings.Relay_Name11 = TextBox_Relay11.Text
        My.Settings.Relay_Name12 = TextBox_Relay12.Text
        My.Settings.Relay_Name13 = TextBox_Relay13.Text
        My.Settings.Relay_Name14 = TextBox_Relay14.Text
        My.Settings.Relay_Name15 = TextBox_Relay15.Text
        My.Settings.Relay_Name16 = TextBox_Relay16.Text
        My.Settings.Relay_Name17 = TextBox_Relay17.Text
        My.Settings.Relay_Name18 = TextBox_Relay18.Text
        My.Settings.Relay_Name19 = TextBox_Relay19.Text
        My.Settings.Relay_Name20 = TextBox_Relay20.Text
    End Sub
    'PELRETIA_IO
    Public Class DEVICE_STATE
        ''' <summary>
        ''' VB array bounds are inclusive, so (13) gives 14 slots (0–13). That fits the largest
        ''' layouts parsed below: 13 DI, 5 DO in the 6-slot DO_State, and 24 relays in the 25-slot
        ''' Relay_State.
        ''' </summary>
        Public DI_Type(13) As Byte
        Public DI_State(13) As Byte
        ''' <summary>
        ''' The *_Level fields hold the raw bitmasks assembled from the packet, least significant
        ''' byte first; the per-channel arrays are derived from them bit by bit.
        ''' </summary>
        Public DI_Level As UInt32
        Public DO_State(5) As Byte
        Public DO_Level As UInt32
        Public Relay_State(24) As Byte
        Public Relay_Level As UInt64
    End Class
    ''' <summary>
    ''' One instance shared by every parse call. Entries a smaller layout does not rewrite keep
    ''' values from an earlier packet. For example, a C5IO reply fills DI slots 0–6 only, so slots
    ''' 7–12 may still hold data from a previous C12IO reply.
    ''' </summary>
    Private Dev_State As DEVICE_STATE = New DEVICE_STATE

    ''' <summary>
    ''' Maps a 2-bit DI type code to a label: 1 button, 2 PIR, 3 dry contact. Callers mask the code
    ''' with &amp;H03, so Case Else ("type not defined") is reached only for 0.
    ''' </summary>
    Public Function Get_PELRETIA_IO_DI_Type(ByVal type As Byte) As String
        Dim DI_TypeStr As String

        Select Case (type)
            Case &H1
                DI_TypeStr = "按键"
            Case &H2
                DI_TypeStr = "PIR"
            Case &H3
                DI_TypeStr = "干接点"
            Case Else
                DI_TypeStr = "类型没定义"
        End Select
        Return DI_TypeStr
    End Function
    ''' <summary>
    ''' Maps a 2-bit DI state code: 0 no action, 1 triggered/pressed, 2 long press, 3 long press
    ''' released. Values above 3 would return the empty string, but the callers' &amp;H03 mask keeps
    ''' them out.
    ''' </summary>
    Public Function Get_PELRETIA_IO_DI_Status(ByVal state As Byte) As String
        Dim Str As String = ""
        Select Case (state)
            Case &H0
                Str = "没动作"
            Case &H1
                Str = "触发/点按"
            Case &H2
                Str = "长按"
            Case &H3
                Str = "长按松开"
        End Select
        Return Str
    End Function
    ''' <summary>
    ''' 0 gives "off" and 1 gives "on". Callers pass a single masked bit, so the empty-string
    ''' fallback is not reached from this form.
    ''' </summary>
    Public Function Get_PELRETIA_IO_DO_Status(ByVal state As Byte) As String
        Dim Str As String = ""
        Select Case (state)
            Case 0
                Str = "关闭"
            Case 1
                Str = "打开"
        End Select
        Return Str
    End Function
    ''' <summary>
    ''' Same mapping as the DO version, kept separate for relays; the input is one bit taken from
    ''' Relay_Level.
    ''' </summary>
    Public Function Get_PELRETIA_IO_RELAY_Status(ByVal state As Byte) As String
        Dim Str As String = ""
        Select Case (state)
            Case 0
                Str = "关闭"
            Case 1
                Str = "打开"
        End Select
        Return Str
    End Function

    ''' <summary>
    ''' Returns 0 after decoding, or 1 if the checksum fails, 2 on a wrong packet type, 3 when byte
    ''' 4 differs from the array length, and 4 when byte 6 is not the reply command. parsing_str is
    ''' ByRef and is only appended to, so the caller's earlier text is kept and this packet's lines
    ''' follow it.
    ''' </summary>
    Public Function Parse_RelayData_Protocol_Content(ByVal data() As Byte, ByRef parsing_str As String) As Byte
        ' CheckSum runs over the whole array before any field is read. Its result is tested as a
        ' Boolean, so any nonzero byte counts as a failure and gives return code 1.
        Dim check_ret As Byte = CheckSum(data, data.Length)
        Dim Number As Byte
        Dim DI_DO_Data As Byte
        If check_ret Then
            Return 1
        End If

        ' Indexing bytes 2, 4 and 6 requires at least 7 bytes; a shorter array that passes the
        ' checksum would throw IndexOutOfRangeException here rather than return a code.
        If Not data(2) = C5IO_PKT_Type Then
            Return 2
        End If

        ' Byte 4 must equal the total packet length. For example, a 17-byte C5IO reply carries 17
        ' there; a truncated or padded buffer returns 3.
        If Not data(4) = data.Length Then
            Return 3
        End If

        ' Only replies are decoded here; request packets, whose byte 6 is one of the CMD values,
        ' are handled by Parse_ControlData_Protocol_Content.
        If Not data(6) = Reply_CMD Then
            Return 4
        End If

        DEBUG_Printf("C5IO回复数据内容解析")

        '判断设备信息
        Dim DI_Num As Byte
        Dim DO_Num As Byte
        Dim Relay_Num As Byte
        Dim IO_Dev_Type As Byte
        ' The length byte alone selects the layout: 17 gives C5IO (7 DI, 5 DO, 20 relays), 23
        ' gives C12IO (13 DI, 5 DO, 13 relays), 31 gives CSIO (13 DI, 5 DO, 24 relays). Any other
        ' length leaves IO_Dev_Type at 0, so only the byte-7 status line is added and the function
        ' still returns 0.
        If (data(4) = 17) Then
            IO_Dev_Type = 1
            DI_Num = 7
            DO_Num = 5
            Relay_Num = 20
            ' The board name ends with a space because the byte-7 status text that follows
            ' completes the same line.
            parsing_str = parsing_str & "C5IO回复数据解析 "
            DEBUG_Printf("C5IO回复数据解析")
        ElseIf (data(4) = 23) Then
            IO_Dev_Type = 2
            DI_Num = 13
            DO_Num = 5
            Relay_Num = 13
            parsing_str = parsing_str & "C12IO回复数据解析 "
            DEBUG_Printf("C12IO回复数据解析")
        ElseIf (data(4) = 31) Then
            IO_Dev_Type = 3
            DI_Num = 13
            DO_Num = 5
            Relay_Num = 24
            parsing_str = parsing_str & "CSIO回复数据解析 "
            DEBUG_Printf("CSIO回复数据解析")
        End If

        ' Byte 7 is the result code. 0 means query succeeded, and 1–5 mean the relay, relay
        ' inching, DO, DO inching or DI command succeeded. 0xF0 and any unknown code both append
        ' the data-format-error text; only the unknown case logs the code itself.
        Select Case data(7)
            Case 0
                parsing_str = parsing_str & "查询成功" & vbCrLf
                DEBUG_Printf("查询成功")
            Case 1
                parsing_str = parsing_str & "继电器执行成功" & vbCrLf
                DEBUG_Printf("继电器执行成功")
            Case 2
                parsing_str = parsing_str & "继电器点动执行成功" & vbCrLf
                DEBUG_Printf("继电器点动执行成功")
            Case 3
                parsing_str = parsing_str & "DO执行成功" & vbCrLf
                DEBUG_Printf("DO执行成功")
            Case 4
                parsing_str = parsing_str & "DO点动执行成功" & vbCrLf
                DEBUG_Printf("DO点动执行成功")
            Case 5
                parsing_str = parsing_str & "DI执行成功" & vbCrLf
                DEBUG_Printf("DI执行成功")
            Case &HF0
                parsing_str = parsing_str & "数据格式错误" & vbCrLf
                DEBUG_Printf("数据格式错误")
            Case Else
                parsing_str = parsing_str & "数据格式错误" & vbCrLf
                DEBUG_Printf(String.Format("暂无该动作回复:{0}", data(7)))
        End Select

        ' The three branches share one DI bit layout but differ in byte offsets, and in whether
        ' DI_Level, DO_Level and Relay_Level span one, two or three bytes.
        If IO_Dev_Type = 1 Then         'C5IO
            For Number = 0 To DI_Num - 1
                ' Each DI has a 2-bit field, four per byte, starting at the low bits of byte 8.
                ' For example, Number = 5 selects byte 8 + 5\4 = 9, shifts right by (5 Mod 4)*2 =
                ' 2, and masks bits 2–3. Seven C5IO inputs need two bytes, so types sit in bytes
                ' 8–9 and states in bytes 10–11.
                Dev_State.DI_Type(Number) = (data(8 + (Number \ 4)) >> ((Number Mod 4) * 2)) And &H03
                Dev_State.DI_State(Number) = (data(10 + (Number \ 4)) >> ((Number Mod 4) * 2)) And &H03
                ' Byte 12 is a one-byte level mask; it is reassigned with the same value on every
                ' iteration and is not printed in this branch.
                Dev_State.DI_Level = (data(12) And &HFF)

                'DI_Type
                parsing_str = parsing_str & (String.Format("DI{0} TYPE:{1,4} State:{2,4}", Number + 1, Get_PELRETIA_IO_DI_Type(Dev_State.DI_Type(Number)), Get_PELRETIA_IO_DI_Status(Dev_State.DI_State(Number)))) & vbCrLf
                ' The debug line prints the zero-based Number, while the user text uses Number +
                ' 1, so the two outputs differ by one for the same input.
                DEBUG_Printf(String.Format("DI{0} TYPE:{1,4} State:{2,4}", Number, Get_PELRETIA_IO_DI_Type(Dev_State.DI_Type(Number)), Get_PELRETIA_IO_DI_Status(Dev_State.DI_State(Number))))
            Next

            ' The C5IO DO mask is a single byte, of which the loop below reads bits 0–4.
            Dev_State.DO_Level = (data(13) And &HFF)
            ' Relay_Level is built least significant byte first from bytes 14, 15 and 16. For
            ' example, bytes 0x01, 0x00, 0x08 give 0x080001, which turns on relay 1 (bit 0) and
            ' relay 20 (bit 19).
            Dev_State.Relay_Level = (data(16) And &HFF) : Dev_State.Relay_Level = (Dev_State.Relay_Level << 8) Or data(15) : Dev_State.Relay_Level = (Dev_State.Relay_Level << 8) Or data(14)
            parsing_str = parsing_str & (String.Format("DO_Level:{0:X} Relay_Level:{1:X}", Dev_State.DO_Level, Dev_State.Relay_Level)) & vbCrLf
            DEBUG_Printf(String.Format("DO_Level:{0:X} Relay_Level:{1:X}", Dev_State.DO_Level, Dev_State.Relay_Level))

            For Number = 0 To DO_Num - 1
                ' Bit Number of DO_Level becomes DO Number + 1; the masked UInt32 narrows to Byte
                ' through implicit conversion.
                Dev_State.DO_State(Number) = (Dev_State.DO_Level >> Number) And &H1
                parsing_str = parsing_str & (String.Format("DO_{0} {1,3}", Number + 1, Get_PELRETIA_IO_DO_Status(Dev_State.DO_State(Number)))) & vbCrLf
            Next
            For Number = 0 To Relay_Num - 1
                ' Relay_Level is 64-bit, so the shift stays in range for the 20-, 13- or 24-relay
                ' layouts.
                Dev_State.Relay_State(Number) = (Dev_State.Relay_Level >> Number) And &H1
                parsing_str = parsing_str & (String.Format("RELAY_{0} {1,3}", Number + 1, Get_PELRETIA_IO_RELAY_Status(Dev_State.Relay_State(Number)))) & vbCrLf
            Next
        ElseIf IO_Dev_Type = 2 Then     'C12IO
            For Number = 0 To DI_Num - 1
                ' Thirteen inputs need four bytes of 2-bit fields, so types occupy bytes 8–11 and
                ' states bytes 12–15. For example, Number = 12 reads byte 8 + 3 = 11 at shift 0.
                Dev_State.DI_Type(Number) = (data(8 + (Number \ 4)) >> ((Number Mod 4) * 2)) And &H03
                Dev_State.DI_State(Number) = (data(12 + (Number \ 4)) >> ((Number Mod 4) * 2)) And &H03
                ' DI_Level is 16 bits with the low byte at 16 and the high byte at 17; like the
                ' C5IO branch, it is recomputed on each pass and not printed here.
                Dev_State.DI_Level = (data(17) And &HFF)
                Dev_State.DI_Level = (Dev_State.DI_Level << 8) Or data(16)

                'DI_Type
                parsing_str = parsing_str & (String.Format("DI{0} TYPE:{1,4} State:{2,4}", Number + 1, Get_PELRETIA_IO_DI_Type(Dev_State.DI_Type(Number)), Get_PELRETIA_IO_DI_Status(Dev_State.DI_State(Number)))) & vbCrLf
                DEBUG_Printf(String.Format("DI{0} TYPE:{1,4} State:{2,4}", Number, Get_PELRETIA_IO_DI_Type(Dev_State.DI_Type(Number)), Get_PELRETIA_IO_DI_Status(Dev_State.DI_State(Number))))
            Next

            ' The DO mask is 16 bits here (low byte 18, high byte 19), though only bits 0–4 are
            ' turned into lines.
            Dev_State.DO_Level = (data(19) And &HFF)
            Dev_State.DO_Level = (Dev_State.DO_Level << 8) Or data(18)

            ' Relays use bytes 20–22, least significant first; only bits 0–12 are read for the 13
            ' relays of this layout.
            Dev_State.Relay_Level = (data(22) And &HFF) : Dev_State.Relay_Level = (Dev_State.Relay_Level << 8) Or data(21) : Dev_State.Relay_Level = (Dev_State.Relay_Level << 8) Or data(20)
            parsing_str = parsing_str & (String.Format("DO_Level:{0:X} Relay_Level:{1:X}", Dev_State.DO_Level, Dev_State.Relay_Level)) & vbCrLf
            DEBUG_Printf(String.Format("DO_Level:{0:X} Relay_Level:{1:X}", Dev_State.DO_Level, Dev_State.Relay_Level))

            For Number = 0 To DO_Num - 1
                Dev_State.DO_State(Number) = (Dev_State.DO_Level >> Number) And &H1
                parsing_str = parsing_str & (String.Format("DO_{0} {1,3}", Number + 1, Get_PELRETIA_IO_DO_Status(Dev_State.DO_State(Number)))) & vbCrLf
            Next
            For Number = 0 To Relay_Num - 1
                Dev_State.Relay_State(Number) = (Dev_State.Relay_Level >> Number) And &H1
                parsing_str = parsing_str & (String.Format("RELAY_{0} {1,3}", Number + 1, Get_PELRETIA_IO_RELAY_Status(Dev_State.Relay_State(Number)))) & vbCrLf
            Next
        ElseIf IO_Dev_Type = 3 Then     'CSIO
            ' CSIO replies also carry a version byte at 23 and clock fields at 24–30. These are
            ' printed as plain decimal numbers padded to width 2 with spaces, so a minute byte of
            ' 5 shows as " 5", not "05". Byte 30, the last byte of a 31-byte packet, is printed
            ' after 星期 (weekday).
            parsing_str = parsing_str & String.Format("CSIO版本：{0,2}     ", data(23))
            parsing_str = parsing_str & String.Format("RTC时间：20{0,2}-{1,2}-{2,2} {3,2}:{4,2}:{5,2} 星期{6,2}",
                                                      data(24), data(25), data(26), data(27), data(28), data(29), data(30)) & vbCrLf

            For Number = 0 To DI_Num - 1
                ' Same 2-bit layout as C12IO, routed through the Byte variable DI_DO_Data before
                ' masking.
                DI_DO_Data = data(8 + (Number \ 4)) >> ((Number Mod 4) * 2)
                Dev_State.DI_Type(Number) = DI_DO_Data And &H03
                DI_DO_Data = data(12 + (Number \ 4)) >> ((Number Mod 4) * 2)
                Dev_State.DI_State(Number) = DI_DO_Data And &H03

                'DI_Type
                parsing_str = parsing_str & (String.Format("DI{0} TYPE:{1,4} State:{2,4}", Number + 1, Get_PELRETIA_IO_DI_Type(Dev_State.DI_Type(Number)), Get_PELRETIA_IO_DI_Status(Dev_State.DI_State(Number)))) & vbCrLf
                DEBUG_Printf(String.Format("DI{0} TYPE:{1,4} State:{2,4}", Number, Get_PELRETIA_IO_DI_Type(Dev_State.DI_Type(Number)), Get_PELRETIA_IO_DI_Status(Dev_State.DI_State(Number))))
            Next

            ' Unlike the other branches, the level masks are read once after the loop, and
            ' DI_Level is included in the printed summary.
            Dev_State.DI_Level = (data(17) And &HFF)
            Dev_State.DI_Level = (Dev_State.DI_Level << 8) Or data(16)
            Dev_State.DO_Level = (data(19) And &HFF)
            Dev_State.DO_Level = (Dev_State.DO_Level << 8) Or data(18)

            Dev_State.Relay_Level = (data(22) And &HFF) : Dev_State.Relay_Level = (Dev_State.Relay_Level << 8) Or data(21) : Dev_State.Relay_Level = (Dev_State.Relay_Level << 8) Or data(20)
            parsing_str = parsing_str & (String.Format("DI_Level:{0:X}  DO_Level:{1:X}  Relay_Level:{2:X}", Dev_State.DI_Level, Dev_State.DO_Level, Dev_State.Relay_Level)) & vbCrLf
            DEBUG_Printf(String.Format("DI_Level:{0:X}  DO_Level:{1:X}  Relay_Level:{2:X}", Dev_State.DI_Level, Dev_State.DO_Level, Dev_State.Relay_Level))

            For Number = 0 To DO_Num - 1
                Dev_State.DO_State(Number) = (Dev_State.DO_Level >> Number) And &H1
                parsing_str = parsing_str & (String.Format("DO_{0} {1,3}", Number + 1, Get_PELRETIA_IO_DO_Status(Dev_State.DO_State(Number)))) & vbCrLf
                DEBUG_Printf(String.Format("DO_{0} {1,3}", Number + 1, Get_PELRETIA_IO_DO_Status(Dev_State.DO_State(Number))))
            Next
            ' Twenty-four relays take bits 0–23 of the three-byte mask; each line is written to
            ' both the user text and the debug log.
            For Number = 0 To Relay_Num - 1
                Dev_State.Relay_State(Number) = (Dev_State.Relay_Level >> Number) And &H1
                parsing_str = parsing_str & (String.Format("RELAY_{0} {1,3}", Number + 1, Get_PELRETIA_IO_RELAY_Status(Dev_State.Relay_State(Number)))) & vbCrLf
                DEBUG_Printf(String.Format("RELAY_{0} {1,3}", Number + 1, Get_PELRETIA_IO_RELAY_Status(Dev_State.Relay_State(Number))))
            Next
        Else

        End If

        ' A packet that passed all four checks returns 0 even when its length matched no layout
        ' and no channels were decoded.
        Return 0
    End Function

    ''' <summary>
    ''' Names the command in byte 6 of a request packet without checking checksum, type or length.
    ''' There is no Return statement, so the caller always receives Byte's default value, 0.
    ''' </summary>
    Public Function Parse_ControlData_Protocol_Content(data() As Byte, ByRef parsing_str As String) As Byte

        ' The array must hold at least 7 bytes. An unlisted command byte, including the reply
        ' value 0xA0, falls to Case Else and adds the "no parse content for this command" text.
        Select Case data(6)
            Case CMD.Inquire   '查询
                parsing_str = parsing_str & "PELRETIA_IO 查询命令" & vbCrLf
                DEBUG_Printf("PELRETIA_IO 查询命令")
            Case CMD.Set_DI   '设置DI状态
                parsing_str = parsing_str & "PELRETIA_IO 设置DI状态" & vbCrLf
                DEBUG_Printf("PELRETIA_IO 设置DI状态")
            Case CMD.Set_DO   '设置DO状态
                parsing_str = parsing_str & "PELRETIA_IO 设置DO状态" & vbCrLf
                DEBUG_Printf("PELRETIA_IO 设置DO状态")
            Case CMD.Set_DO_Inching   '设置DO点动状态
                parsing_str = parsing_str & "PELRETIA_IO 设置DO点动状态" & vbCrLf
                DEBUG_Printf("PELRETIA_IO 设置DO点动状态")
            Case CMD.Set_Relay   '设置继电器状态
                parsing_str = parsing_str & "PELRETIA_IO 设置继电器状态" & vbCrLf
                DEBUG_Printf("PELRETIA_IO 设置继电器状态")
            Case CMD.Set_Relay_Inching   '设置继电器点动状态
                parsing_str = parsing_str & "PELRETIA_IO 设置继电器点动状态" & vbCrLf
                DEBUG_Printf("PELRETIA_IO 设置继电器点动状态")
            Case Else
                parsing_str = parsing_str & "PELRETIA_IO 暂无该命令解析内容" & vbCrLf
                DEBUG_Printf("暂无该命令解析内容")
        End Select

    End Function
    ''' <summary>
    ''' Spreads three bitmasks over the indicator controls, with bit n-1 driving channel n. For
    ''' example, relay = &amp;H5 lights relays 1 and 3 and resets relays 2 and 4–20. Every channel
    ''' is redrawn on each call, and bits past the configured counts are ignored.
    ''' </summary>
    Public Sub Set_C5IO_Show_Status(ByVal relay As UInt32, ByVal do_state As UInt32, ByVal di_state As UInt32)
        Dim Number As Byte
        Dim state As Byte = 0
        For Number = 1 To C5IO_Relay_Num
            ' Shift binds tighter than And in VB, so this reads as (relay >> (Number - 1)) And 1;
            ' the nonzero result is treated as True.
            If (relay >> (Number - 1) And &H1) Then
                state = 1
            Else
                state = 0
            End If
            ' state is set explicitly on both paths, so a lit channel from an earlier iteration
            ' never carries over to the next.
            Set_C5IO_Show_Relay_Status(Number, state)
        Next

        For Number = 1 To C5IO_DO_Num
            If (do_state >> (Number - 1) And &H1) Then
                state = 1
            Else
                state = 0
            End If
            Set_C5IO_Show_DO_Status(Number, state)
        Next

        For Number = 1 To C5IO_DI_Num
            If (di_state >> (Number - 1) And &H1) Then
                state = 1
            Else
                state = 0
            End If
            Set_C5IO_Show_DI_Status(Number, state)
        Next
    End Sub
    ''' <summary>
    ''' A state of 1 paints the control Lime; any other value resets it to SystemColors.Control.
    ''' Numbers outside 1–20 match no case and change nothing, apart from skipping the console line.
    ''' </summary>
    Public Sub Set_C5IO_Show_Relay_Status(ByVal relay_num As Byte, ByVal state As Byte)
        Select Case relay_num
            Case 1
                If state = 1 Then
                    Console.WriteLine("Relay1 打开")
                    ' Lime marks an active channel, and the Else path restores the default
                    ' background so a channel that turned off is visibly cleared.
                    Relay1.BackColor = Color.Lime
                Else
                    Console.WriteLine("Relay1 关闭")
                    Relay1.BackColor = SystemColors.Control
                End If
            Case 2
                If state = 1 Then
                    Console.WriteLine("Relay2 打开")
                    Relay2.BackColor = Color.Lime
                Else
                    Console.WriteLine("Relay2 关闭")
                    Relay2.BackColor = SystemColors.Control
                End If
            Case 3
                If state = 1 Then
                    Console.WriteLine("Relay3 打开")
                    Relay3.BackColor = Color.Lime
                Else
                    Console.WriteLine("Relay3 关闭")
                    Relay3.BackColor = SystemColors.Control
                End If
            Case 4
                If state = 1 Then
                    Console.WriteLine("Relay4 打开")
                    Relay4.BackColor = Color.Lime
                Else
                    Console.WriteLine("Relay4 关闭")
                    Relay4.BackColor = SystemColors.Control
                End If
            Case 5
                If state = 1 Then
                    Console.WriteLine("Relay5 打开")
                    Relay5.BackColor = Color.Lime
                Else
                    Console.WriteLine("Relay5 关闭")
                    Relay5.BackColor = SystemColors.Control
                End If
            Case 6
                If state = 1 Then
                    Console.WriteLine("Relay6 打开")
                    Relay6.BackColor = Color.Lime
                Else
                    Console.WriteLine("Relay6 关闭")
                    Relay6.BackColor = SystemColors.Control
                End If
            Case 7
                If state = 1 Then
                    Console.WriteLine("Relay7 打开")
                    Relay7.BackColor = Color.Lime
                Else
                    Console.WriteLine("Relay7 关闭")
                    Relay7.BackColor = SystemColors.Control
                End If
            Case 8
                If state = 1 Then
                    Console.WriteLine("Relay8 打开")
                    Relay8.BackColor = Color.Lime
                Else
                    Console.WriteLine("Relay8 关闭")
                    Relay8.BackColor = SystemColors.Control
                End If
            Case 9
                If state = 1 Then
                    Console.WriteLine("Relay9 打开")
                    Relay9.BackColor = Color.Lime
                Else
                    Console.WriteLine("Relay9 关闭")
                    Relay9.BackColor = SystemColors.Control
                End If
            Case 10
                If state = 1 Then
                    Console.WriteLine("Relay10 打开")
                    Relay10.BackColor = Color.Lime
                Else
                    Console.WriteLine("Relay10 关闭")
                    Relay10.BackColor = SystemColors.Control
                End If
            Case 11
                If state = 1 Then
                    Console.WriteLine("Relay11 打开")
                    Relay11.BackColor = Color.Lime
                Else
                    Console.WriteLine("Relay11 关闭")
                    Relay11.BackColor = SystemColors.Control
                End If
            Case 12
                If state = 1 Then
                    Console.WriteLine("Relay12 打开")
                    Relay12.BackColor = Color.Lime
                Else
                    Console.WriteLine("Relay12 关闭")
                    Relay12.BackColor = SystemColors.Control
                End If
            Case 13
                If state = 1 Then
                    Console.WriteLine("Relay13 打开")
                    Relay13.BackColor = Color.Lime
                Else
                    Console.WriteLine("Relay13 关闭")
                    Relay13.BackColor = SystemColors.Control
                End If
            Case 14
                If state = 1 Then
                    Console.WriteLine("Relay14 打开")
                    Relay14.BackColor = Color.Lime
                Else
                    Console.WriteLine("Relay14 关闭")
                    Relay14.BackColor = SystemColors.Control
                End If
            Case 15
                If state = 1 Then
                    Console.WriteLine("Relay15 打开")
                    Relay15.BackColor = Color.Lime
                Else
                    Console.WriteLine("Relay15 关闭")
                    Relay15.BackColor = SystemColors.Control
                End If
            Case 16
                If state = 1 Then
                    Console.WriteLine("Relay16 打开")
                    Relay16.BackColor = Color.Lime
                Else
                    Console.WriteLine("Relay16 关闭")
                    Relay16.BackColor = SystemColors.Control
                End If
            Case 17
                If state = 1 Then
                    Console.WriteLine("Relay17 打开")
                    Relay17.BackColor = Color.Lime
                Else
                    Console.WriteLine("Relay17 关闭")
                    Relay17.BackColor = SystemColors.Control
                End If
            Case 18
                If state = 1 Then
                    Console.WriteLine("Relay18 打开")
                    Relay18.BackColor = Color.Lime
                Else
                    Console.WriteLine("Relay18 关闭")
                    Relay18.BackColor = SystemColors.Control
                End If
            Case 19
                If state = 1 Then
                    Console.WriteLine("Relay19 打开")
                    Relay19.BackColor = Color.Lime
                Else
                    Console.WriteLine("Relay19 关闭")
                    Relay19.BackColor = SystemColors.Control
                End If
            Case 20
                If state = 1 Then
                    Console.WriteLine("Relay20 打开")
                    Relay20.BackColor = Color.Lime
                Else
                    Console.WriteLine("Relay20 关闭")
                    Relay20.BackColor = SystemColors.Control
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Same on/off colouring for DO controls 1–6; other numbers are ignored.
    ''' </summary>
    Public Sub Set_C5IO_Show_DO_Status(ByVal do_num As Byte, ByVal state As Byte)

        Select Case do_num
            Case 1
                If state = 1 Then
                    Console.WriteLine("DO1 打开")
                    DO1.BackColor = Color.Lime
                Else
                    Console.WriteLine("DO1 关闭")
                    DO1.BackColor = SystemColors.Control
                End If
            Case 2
                If state = 1 Then
                    Console.WriteLine("DO2 打开")
                    DO2.BackColor = Color.Lime
                Else
                    Console.WriteLine("DO2 关闭")
                    DO2.BackColor = SystemColors.Control
                End If
            Case 3
                If state = 1 Then
                    Console.WriteLine("DO3 打开")
                    DO3.BackColor = Color.Lime
                Else
                    Console.WriteLine("DO3 关闭")
                    DO3.BackColor = SystemColors.Control
                End If
            Case 4
                If state = 1 Then
                    Console.WriteLine("DO4 打开")
                    DO4.BackColor = Color.Lime
                Else
                    Console.WriteLine("DO4 关闭")
                    DO4.BackColor = SystemColors.Control
                End If
            Case 5
                If state = 1 Then
                    Console.WriteLine("DO5 打开")
                    DO5.BackColor = Color.Lime
                Else
                    Console.WriteLine("DO5 关闭")
                    DO5.BackColor = SystemColors.Control
                End If
            ' DO6 is drawn when Set_C5IO_Show_Status passes bit 5 of do_state, because C5IO_DO_Num
            ' is 6.
            Case 6
                If state = 1 Then
                    Console.WriteLine("DO6 打开")
                    DO6.BackColor = Color.Lime
                Else
                    Console.WriteLine("DO6 关闭")
                    DO6.BackColor = SystemColors.Control
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Same colouring for DI controls 1–7. Only one bit per input is shown here, so the 2-bit DI
    ''' type and state values decoded by the parser are not displayed by this method.
    ''' </summary>
    Public Sub Set_C5IO_Show_DI_Status(ByVal di_num As Byte, ByVal state As Byte)
        Select Case di_num
            Case 1
                If state = 1 Then
                    Console.WriteLine("DI1 打开")
                    DI1.BackColor = Color.Lime
                Else
                    Console.WriteLine("DI1 关闭")
                    DI1.BackColor = SystemColors.Control
                End If
            Case 2
                If state = 1 Then
                    Console.WriteLine("DI2 打开")
                    DI2.BackColor = Color.Lime
                Else
                    Console.WriteLine("DI2 关闭")
                    DI2.BackColor = SystemColors.Control
                End If
            Case 3
                If state = 1 Then
                    Console.WriteLine("DI3 打开")
                    DI3.BackColor = Color.Lime
                Else
                    Console.WriteLine("DI3 关闭")
                    DI3.BackColor = SystemColors.Control
                End If
            Case 4
                If state = 1 Then
                    Console.WriteLine("DI4 打开")
                    DI4.BackColor = Color.Lime
                Else
                    Console.WriteLine("DI4 关闭")
                    DI4.BackColor = SystemColors.Control
                End If
            Case 5
                If state = 1 Then
                    Console.WriteLine("DI5 打开")
                    DI5.BackColor = Color.Lime
                Else
                    Console.WriteLine("DI5 关闭")
                    DI5.BackColor = SystemColors.Control
                End If
            Case 6
                If state = 1 Then
                    Console.WriteLine("DI6 打开")
                    DI6.BackColor = Color.Lime
                Else
                    Console.WriteLine("DI6 关闭")
                    DI6.BackColor = SystemColors.Control
                End If
            Case 7
                If state = 1 Then
                    Console.WriteLine("DI7 打开")
                    DI7.BackColor = Color.Lime
                Else
                    Console.WriteLine("DI7 关闭")
                    DI7.BackColor = SystemColors.Control
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Restores the saved channel names before the form is first shown.
    ''' </summary>
    Private Sub Form_C5IO_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Get_C5IO_TextBox_Name()
    End Sub

    ''' <summary>
    ''' Runs on every close request, including one that another FormClosing handler cancels, so
    ''' names are written back to My.Settings even if the form stays open.
    ''' </summary>
    Private Sub Form_C5IO_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Call Save_C5IO_TextBox_Name()
    End Sub
End Class
