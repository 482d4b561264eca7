' Turns a binary log file into a browsable table and detail view. Button1_Click reads the whole
' file, File_Data_Processed scans it for framed records (start byte 0xA5, length, sum check,
' trailer 0x5A), and File_Data_Parsing_To_List decodes each record. Decoding covers the header,
' the packed date, the millisecond time of day and a payload parser chosen by the type byte, and
' each record is stored in Log_Data and written to the next FlexCell grid row. Log_Data is the
' shared state: its count picks the grid row, its last entry is the base for interval times, and
' its index is how a grid selection finds the record to show. Selecting a row prints that record
' to a debug window, re-decoding Device_COMM payloads with the detail parsers.
Imports System.IO

Public Class Form1
    ''' <summary>
    ''' Record categories, compared against the type byte at offset 7 of each record; the numeric
    ''' values are what the file stores, so they must keep these numbers.
    ''' </summary>
    Enum log_type
        Launcher = 1
        SYS_Record = 2
        Device_COMM = 3
        Device_Online = 4
        Global_Parameters = 5
        Net_COMM = 6
        Logic_Record = 7
    End Enum

    ''' <summary>
    ''' Byte offsets inside one record, counted from the 0xA5 start byte at offset 0: sequence
    ''' number at 1, little-endian total length at 2 and 3, sum-check byte at 4, and the packed date
    ''' with its high byte at 5 and low byte at 6. Then come the type at 7, a little-endian
    ''' millisecond count at 8 to 11, and the payload from 12. Data (12) doubles as the header size
    ''' in the length arithmetic.
    ''' </summary>
    Enum LOG_DATA_FORMAT
        Hand
        SN
        Len
        Len_8
        Check
        Date_H
        Date_L
        Type
        Time8B
        Time16B
        Time24B
        Time32B
        Data
    End Enum

    ''' <summary>
    ''' Sub-codes read from payload byte 0 of Launcher records; App_Check is 1 and the rest count up
    ''' from it in declaration order.
    ''' </summary>
    Enum LLauncher
        App_Check = 1
        Read_App
        Write_Flash
        Factory_Reset
        Reset_Source
        RCUKey_State
    End Enum

    ''' <summary>
    ''' Sub-codes in payload byte 0 of SYS_Record records, numbered 1 to 8 in declaration order.
    ''' </summary>
    Enum LSYS
        PHY_Change = 1
        DevInfo_Error
        API_State
        NET_ARGC
        MQTT_ARGC
        NetComm_State
        NET_DafaultARGC
        RCUKey_State
    End Enum

    ''' <summary>
    ''' State byte at payload offset 2 of Device_Online records.
    ''' </summary>
    Enum LOG_DEV_State
        Online = 1
        Offline = 2
    End Enum

    ''' <summary>
    ''' Payload byte 0 of Device_COMM records; Adjust_Baud (4) uses a different byte layout from the
    ''' other three in both Device_COMM parsers.
    ''' </summary>
    Enum LCOMM
        ASK_TO_Reply = 1
        Send_Control
        Control_Reply
        Adjust_Baud
    End Enum

    ''' <summary>
    ''' Payload byte 0 of Net_COMM records, giving the direction: 1 for send, 2 for receive.
    ''' </summary>
    Enum LNetComm
        N_Send = 1
        N_Recv
    End Enum
    ''' <summary>
    ''' Sub-code 1 in payload byte 0 of Logic_Record records marks a record whose remaining bytes
    ''' are text.
    ''' </summary>
    Enum LLogic

        L_DebugString = 1
    End Enum
    ''' <summary>
    ''' Device-type codes as they appear in Device_COMM and Device_Online payloads. RS485_RGB_Light
    ''' and C12Dimming share the value 18, and Obtaining_The_Device_Type tests C12Dimming first, so
    ''' 18 is always reported with the C12Dimming text.
    ''' </summary>
    Enum PELRETIA_DEVICE_TYPE
        RS485_Switch = 6
        RS485_Temp = 7
        RS485_Card = 10
        RS485_IR_SEND = 15
        RS485_RGB_Light = 18
        RS485_XiaoBao = 19
        RS485_Time = 35

        C12Dimming = 18
        C5IO = &HF1
        C5Music = 21

        PC_TEST = &HF2
    End Enum

    Enum LGlobal
        G_Para = 1
        G_Dev
    End Enum
    ''' <summary>
    ''' Column indexes of the DataGridView filled by Parsing_a_piece_of_data. The FlexCell grid uses
    ''' fixed numbers 1 to 7 in the same order but has no raw-hex content column.
    ''' </summary>
    Enum form_grid1
        type            '0
        sn            '1
        data_date
        data_time
        data_interval_time
        data_len
        data_content
        data_parsing
    End Enum
    ''' <summary>
    ''' Decoded timestamp of one record. year holds only the offset from 2000 as unpacked (0 to 31),
    ''' and month and day come straight from 5-bit fields, so 0 is possible; the time-difference
    ''' functions add 2000 and lift 0 to 1 before building a DateTime.
    ''' </summary>
    Public Class LOG_DATE
        Public year As Integer
        Public month As Integer
        Public day As Integer
        Public hour As Integer
        Public minute As Integer
        Public second As Integer
        Public milliscond As Integer
    End Class
    ''' <summary>
    ''' One decoded record. len is the total frame length minus the 12 header bytes, so it still
    ''' counts the 0x5A trailer, and data holds len - 1 bytes. interval_time is milliseconds since
    ''' the record before it, and original_data is the whole frame as cut out by
    ''' File_Data_Processed.
    ''' </summary>
    Public Class Parsing_Data_List
        Public original_data() As Byte
        Public type As Byte
        Public sn As Byte
        Public tick As LOG_DATE = New LOG_DATE
        Public len As Integer
        Public interval_time As Long
        Public data() As Byte
        Public parsing As String
    End Class
    Public Class Device_Temp
        Public on_off As Byte
        Public mode As Byte
        Public fan As Byte
        Public valve As Byte
        Public set_temp As Byte
        Public indoor_temp As Byte
    End Class

    ''' <summary>
    ''' All records of the currently open file, in file order. Its Count decides which grid row
    ''' Grid_ADD_LOG_Data writes, its last entry is the base for the next interval time, and grid
    ''' row r maps back to index r - 1 in Grid1_RowColChange.
    ''' </summary>
    Private Log_Data As List(Of Parsing_Data_List) = New List(Of Parsing_Data_List)
    ''' <summary>
    ''' Set by File_Data_Processed to the file size and then to the scan position as framing
    ''' advances.
    ''' </summary>
    Private g_DataTotalLen As ULong = 0
    Private g_DataProcessingIdx As ULong = 0
    ''' <summary>
    ''' Upper bound used twice: a frame's total length must be below it in File_Data_Processed, and
    ''' the decoded len must not exceed it in the two decoders.
    ''' </summary>
    Private Shared Log_Data_Len_Max As Int16 = 512

    ''' <summary>
    ''' Waits about Interval milliseconds by polling DateTime.Now. A tick is 100 ns, so Interval *
    ''' 10000 ticks is that many milliseconds; for example, 1 gives 10,000 ticks.
    ''' Application.DoEvents runs pending window messages during the wait, so event handlers and
    ''' repaints can run inside it.
    ''' </summary>
    Public Sub delay(ByRef Interval As Double) 'hardware-independent delay routine
        Dim startTime As DateTime = DateTime.Now
        Dim totaltime As Double = Interval * 10000
        While (DateTime.Now.Ticks - startTime.Ticks < totaltime)
            Application.DoEvents()
        End While
    End Sub
    ''' <summary>
    ''' Same polling loop as delay, but Interval * 10 ticks is Interval microseconds; how finely it
    ''' can wait depends on how often DateTime.Now changes.
    ''' </summary>
    Public Sub delay_us(ByRef Interval As Double) 'hardware-independent delay routine
        Dim startTime As DateTime = DateTime.Now
        Dim totaltime As Double = Interval * 10
        While (DateTime.Now.Ticks - startTime.Ticks < totaltime)
            Application.DoEvents()
        End While
    End Sub
    ''' <summary>
    ''' Maps a device-type byte to display text for Device_COMM and Device_Online records; Select
    ''' Case takes the first matching case.
    ''' </summary>
    Public Function Obtaining_The_Device_Type(ByVal data As Byte) As String
        Dim type_str As String
        Select Case data
            Case PELRETIA_DEVICE_TYPE.C12Dimming
                type_str = "C12调光设备"
            Case PELRETIA_DEVICE_TYPE.C5IO
                type_str = "C5IO设备"
            Case PELRETIA_DEVICE_TYPE.C5Music
                type_str = "C5Music设备"
            Case PELRETIA_DEVICE_TYPE.PC_TEST
                type_str = "PELRETIA PC TEST"

            Case PELRETIA_DEVICE_TYPE.RS485_Card
                type_str = "RS485 插卡取电"
            Case PELRETIA_DEVICE_TYPE.RS485_IR_SEND
                type_str = "RS485 红外转发"
            Case PELRETIA_DEVICE_TYPE.RS485_Switch
                type_str = "RS485 开关"
            Case PELRETIA_DEVICE_TYPE.RS485_Temp
                type_str = "RS485 温控器"
            Case PELRETIA_DEVICE_TYPE.RS485_Time
                type_str = "时间同步"
            Case PELRETIA_DEVICE_TYPE.RS485_XiaoBao
                type_str = "RS485 小宝语音"
            ' Unknown codes keep the number, in decimal, after the unknown-device text.
            Case Else
                type_str = $"未知设备:{data}"
        End Select
        Return type_str
    End Function

    ''' <summary>
    ''' Loads a chosen .dat file from scratch. The grid is emptied and reformatted and Log_Data is
    ''' cleared before any record is added, because row placement and interval times both come from
    ''' Log_Data.Count and its last entry. Stale records would shift every row and measure the first
    ''' new record against the previous file.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Using ofd As New OpenFileDialog()
            ofd.Filter = $"流程文件(*.dat)|*.dat"
            If ofd.ShowDialog() = DialogResult.OK Then
                TextBox1.Text = ofd.FileName
                Console.WriteLine(ofd.FileName)
                ' 使用 ofd.FileName 进行后续操作
                RichTextBox1.Clear()
                ' NewFile empties Grid1; Grid_Format_initial then sets rows, columns, headers and
                ' styling afresh.
                Grid1.NewFile()
                Grid_Format_initial()

                Grid1.AutoRedraw = False
                Log_Data.Clear()

                Dim file_data() As Byte
                ' The file is read whole into memory and framed in one pass before any record is
                ' decoded; TextBox1.Text was just set to the chosen path.
                file_data = My.Computer.FileSystem.ReadAllBytes(TextBox1.Text)
                Dim Log_DataPacket_List As List(Of Byte()) = File_Data_Processed(file_data, RichTextBox1)

                Grid1.AutoRedraw = False
                ' Off while the records are listed, since delay lets a second click through.
                Button1.Enabled = False
                ' Decodes and displays each frame in order; this takes at least about a
                ' millisecond per record because of the wait inside the loop.
                File_Data_Parsing_To_List(Log_DataPacket_List)
                Button1.Enabled = True
                ' Redraw is switched back on and the grid refreshed once, after the last record.
                Grid1.AutoRedraw = True
                Grid1.Refresh()

            End If
        End Using

    End Sub

    ''' <summary>
    ''' Splits a raw byte stream into validated frames by scanning byte by byte. A frame is accepted
    ''' when it starts with 0xA5, its length passes the range test, its last byte is 0x5A and its
    ''' bytes sum to 0xFF modulo 256. An accepted frame is copied out and the scan jumps past it;
    ''' any rejection advances by one byte, so garbage or a corrupted frame costs only a resync.
    ''' </summary>
    Private Function File_Data_Processed(ByVal file_data() As Byte, ByVal show_form As RichTextBox) As List(Of Byte())
        Dim Log_DataPacket_List As List(Of Byte()) = New List(Of Byte())
        Dim data_datalen As UInteger = 0

        Dim packet_idx As UInteger = 0

        data_datalen = file_data.Length
        Console.WriteLine("File Data Len:" & data_datalen)
        g_DataTotalLen = data_datalen
        ' Example: a 0xA5 whose length bytes read 0E 00, with at least 14 bytes left, gives
        ' Data_length 14. That is the smallest accepted frame: one payload byte at offset 12 and
        ' the trailer at offset 13.
        While packet_idx < data_datalen
            g_DataProcessingIdx = packet_idx
            ' The start-byte test also needs index packet_idx + 12 to exist, i.e. 13 bytes from
            ' here to the end, so a 0xA5 too near the end is skipped without reading its length.
            If ((file_data(packet_idx) = 165) And ((packet_idx + LOG_DATA_FORMAT.Data) < data_datalen)) Then

                ' Length is little-endian, with the low byte at offset 2 and the high byte at
                ' offset 3; for example, 20 00 gives 32.
                Dim Data_length As UInt16 = file_data(packet_idx + LOG_DATA_FORMAT.Len) Or (CUShort(file_data(packet_idx + LOG_DATA_FORMAT.Len + 1)) << 8)

                ' Length must cover the 12 header bytes, one payload byte at least and the trailer,
                ' be under Log_Data_Len_Max, and the last byte must fall inside the file, or this
                ' start byte is dropped.
                If ((Data_length > LOG_DATA_FORMAT.Data + 1) And (Data_length < Log_Data_Len_Max) And ((packet_idx + Data_length - 1) < file_data.Length)) Then
                    ' Data_Check holds the candidate trailer byte and is read only for the console
                    ' trace.
                    Dim Data_Check = file_data(packet_idx + Data_length - 1)
                    Console.WriteLine($"Data Len :{Data_length:d} Data :{Data_Check:X}")
                    ' Only a 0x5A in the frame's last position confirms the frame; otherwise the
                    ' scan moves one byte on and tries again.
                    If (((packet_idx + Data_length <= data_datalen) And (file_data(packet_idx + Data_length - 1) = &H5A))) Then


                        Dim dataPacket() As Byte = New Byte(Data_length - 1) {}

                        Array.Copy(file_data, packet_idx, dataPacket, 0, Data_length)
                        ' The check byte at offset 4 is part of the sum, so the bytes of a valid
                        ' frame, check byte included, total 0xFF in their low eight bits, and
                        ' GetSumCheckMod then returns 0.
                        If GetSumCheckMod(dataPacket, Data_length) = 0 Then
                            Console.WriteLine("Data Check Succ !\r\n")

                            Log_DataPacket_List.Add(dataPacket)
                            ' Jumping the whole frame means bytes inside it are never retried as
                            ' start bytes, even when a 0xA5 appears in the payload.
                            packet_idx = packet_idx + Data_length


                            Dim UART_PROTO_LOG_HEX As String = BitConverter.ToString(dataPacket)
                            UART_PROTO_LOG_HEX = UART_PROTO_LOG_HEX.Replace("-", " ")
                            Console.WriteLine(UART_PROTO_LOG_HEX)
                        Else
                            Console.WriteLine("Data Check Fail !\r\n")
                            ' A bad sum drops only this start byte, so a real frame that begins
                            ' inside the rejected span is still found.
                            packet_idx = packet_idx + 1
                        End If
                    Else
                        packet_idx = packet_idx + 1
                        Console.WriteLine($"Data Len Fail!!! Now Len:{packet_idx}")
                    End If
                Else
                    packet_idx = packet_idx + 1
                    Console.WriteLine($"Data Len Error!!! {packet_idx}")
                End If
            Else
                packet_idx = packet_idx + 1
            End If
        End While
        Return Log_DataPacket_List

    End Function

    ''' <summary>
    ''' Adds the first datalen bytes, keeping the running sum to 8 bits after each addition, and
    ''' returns 0xFF minus that sum. Example: bytes summing to 0x1FF leave 0xFF and return 0, while
    ''' a sum of 0x1FE leaves 0xFE and returns 1. Because the masked sum is 0 to 255, the result
    ''' always fits a Byte.
    ''' </summary>
    Public Function GetSumCheckMod(ByVal dataPacket() As Byte, ByVal datalen As Integer) As Byte
        Dim SumCheck As Int32
        Dim ModResult As Byte
        For i As Int32 = 0 To datalen - 1 Step 1
            SumCheck = SumCheck + dataPacket(i)
            SumCheck = SumCheck And &HFF
        Next i
        ModResult = &HFF - SumCheck

        Return ModResult
    End Function

    ''' <summary>
    ''' Decodes one frame into a new row of a DataGridView and into coloured lines of a RichTextBox,
    ''' and also appends it to Log_Data and the FlexCell grid. The steps mirror
    ''' File_Data_Parsing_To_List: header fields, packed date, millisecond time of day, payload copy
    ''' and type-specific parsing. There is no 24-hour wrap here, and the interval is computed after
    ''' the append.
    ''' </summary>
    Public Sub Parsing_a_piece_of_data(ByVal file_data() As Byte, ByVal show_form As RichTextBox, ByVal show_grid As DataGridView)
        Dim data32 As Integer
        Dim data16 As Integer
        Dim data8 As Integer
        Dim msg As String
        Dim grid_line As Integer
        Dim one_flash_data_packet As Parsing_Data_List = New Parsing_Data_List

        ' grid_line ends up as Rows.Count - 1, the last row, and all cells below are written to
        ' it.
        grid_line = show_grid.Rows.Add()
        grid_line = show_grid.Rows.Count
        grid_line = grid_line - 1
        one_flash_data_packet.original_data = file_data
        one_flash_data_packet.sn = file_data(LOG_DATA_FORMAT.SN)
        one_flash_data_packet.type = file_data(LOG_DATA_FORMAT.Type)
        data8 = file_data(LOG_DATA_FORMAT.Len_8)
        ' len = total frame length - 12; for example, a 20-byte frame gives 8, which is seven
        ' payload bytes plus the trailer.
        one_flash_data_packet.len = (file_data(LOG_DATA_FORMAT.Len) Or data8 << 8) - (LOG_DATA_FORMAT.Data)

        ' Returning here leaves the row just added with no cells filled.
        If (one_flash_data_packet.len > Log_Data_Len_Max) Then
            Return
        End If

        ' The packed date is big-endian in the file: Date_H at offset 5 is the high byte and
        ' Date_L at offset 6 the low byte.
        data16 = file_data(LOG_DATA_FORMAT.Date_L) And &HFF
        data8 = file_data(LOG_DATA_FORMAT.Date_H)
        data16 = data16 Or data8 << 8

        show_grid.Rows(grid_line).Cells(form_grid1.sn).Value = one_flash_data_packet.sn
        show_grid.Rows(grid_line).Cells(form_grid1.type).Value = Parsing_Data_Type(one_flash_data_packet.type)
        ' len includes the trailer, so the length cell shows one more than the number of payload
        ' bytes.
        show_grid.Rows(grid_line).Cells(form_grid1.data_len).Value = one_flash_data_packet.len

        Dim data_len As UInt16
        Dim data_content() As Byte
        Dim parsing_string As String
        Try
        Catch ex As Exception
        End Try

        ' Time of day arrives as a little-endian 32-bit millisecond count at offsets 8 to 11.
        data32 = file_data(LOG_DATA_FORMAT.Time8B)
        data8 = file_data(LOG_DATA_FORMAT.Time16B)
        data32 = data32 Or data8 << 8
        data8 = file_data(LOG_DATA_FORMAT.Time24B)
        data32 = data32 Or data8 << 16
        data8 = file_data(LOG_DATA_FORMAT.Time32B)
        data32 = data32 Or data8 << 24

        ' Unpacks 5-bit fields: the year offset in bits 10 to 14, the month in bits 5 to 9 and the
        ' day in bits 0 to 4. Example: 0x3065 gives year offset 12, month 3, day 5.
        one_flash_data_packet.tick.year = data16 >> 10 And 31	'#define TICK_YEAR(par)	( ((par) >> 10) & 31 )
        one_flash_data_packet.tick.month = (data16 >> 5) And 31	'#define TICK_MONTH(par) ( ((par) >> 5)  & 31 )
        one_flash_data_packet.tick.day = data16 And 31	'#define TICK_DAY(par)   ( (par) & 31 )

        ' Splits milliseconds since midnight: 45,296,789 gives hour 12, the remainder 2,096,789
        ' gives minute 34, and the remainder 56,789 gives second 56 and millisecond 789.
        one_flash_data_packet.tick.hour = (data32) \ 3600000

        data8 = (data32) Mod 3600000
        one_flash_data_packet.tick.minute = (data8) \ 60000

        data8 = data8 Mod 60000
        one_flash_data_packet.tick.second = (data8) \ 1000
        one_flash_data_packet.tick.milliscond = (data8) Mod 1000

        Console.WriteLine(String.Format("Data SN:{0:d} TYPE:{1:d} Len:{2:d} data_date:{3:X} hour_tick:{4:X}", one_flash_data_packet.sn, one_flash_data_packet.type, one_flash_data_packet.len, data16, data32))
        msg = String.Format("Data SN:{0,-3} TYPE:{1:d}   Len:{2,-3} data_date:{3:X} hour_tick:{4:X}", one_flash_data_packet.sn, one_flash_data_packet.type, one_flash_data_packet.len, data16, data32) + vbCrLf
        show_form.SelectionStart = show_form.TextLength
        show_form.SelectionColor = Color.Blue
        show_form.AppendText(msg)

        ' Year is printed as 20 followed by two digits; month and day are not zero-padded here,
        ' unlike in the FlexCell grid.
        msg = String.Format("20{0:00}-{1}-{2}", one_flash_data_packet.tick.year, one_flash_data_packet.tick.month, one_flash_data_packet.tick.day)
        show_grid.Rows(grid_line).Cells(form_grid1.data_date).Value = msg

        msg = String.Format("{0:00}:{1:00}:{2:00}.{3:00}", one_flash_data_packet.tick.hour, one_flash_data_packet.tick.minute, one_flash_data_packet.tick.second, one_flash_data_packet.tick.milliscond)
        show_grid.Rows(grid_line).Cells(form_grid1.data_time).Value = msg
        Console.WriteLine(String.Format("20{0:00}-{1}-{2} {3}:{4}:{5:00} {6}", one_flash_data_packet.tick.year, one_flash_data_packet.tick.month, one_flash_data_packet.tick.day, one_flash_data_packet.tick.hour, one_flash_data_packet.tick.minute, one_flash_data_packet.tick.second, one_flash_data_packet.tick.milliscond))

        ' The red prefix puts the milliseconds in a four-wide, left-aligned bracket. The blue
        ' header line, this timestamp, the black hex payload and the gray parsed text together
        ' make up one record's entry in the RichTextBox.
        msg = String.Format("20{0:00}-{1}-{2} {3}:{4}:{5:00} [{6,-4}] :", one_flash_data_packet.tick.year, one_flash_data_packet.tick.month, one_flash_data_packet.tick.day, one_flash_data_packet.tick.hour, one_flash_data_packet.tick.minute, one_flash_data_packet.tick.second, one_flash_data_packet.tick.milliscond)
        show_form.SelectionStart = show_form.TextLength
        show_form.SelectionColor = Color.Red
        show_form.AppendText(msg)

        ' data_len = len - 1 drops the trailer, so data_content holds exactly the payload; len 8
        ' copies 7 bytes from offsets 12 to 18. Framing guarantees at least 14 bytes, so len is at
        ' least 2 and at least one byte is copied.
        data_len = one_flash_data_packet.len - 1
        data_content = New Byte(data_len - 1) {}
        Array.Copy(file_data, LOG_DATA_FORMAT.Data, data_content, 0, data_len)
        one_flash_data_packet.data = data_content
        parsing_string = BitConverter.ToString(data_content)
        parsing_string = parsing_string.Replace("-", " ")
        Console.WriteLine(String.Format("parsing_string:{0}", parsing_string))
        msg = String.Format("{0}", parsing_string) + vbCrLf
        show_grid.Rows(grid_line).Cells(form_grid1.data_content).Value = msg
        show_form.SelectionStart = show_form.TextLength
        show_form.SelectionColor = Color.Black
        show_form.AppendText(msg)

        ' Only the payload is passed on; the parsers never see the header or trailer.
        one_flash_data_packet.parsing = Parsing_Data_Content(one_flash_data_packet.type, data_content)
        Console.WriteLine(one_flash_data_packet.parsing)

        show_form.SelectionStart = show_form.TextLength
        show_form.SelectionColor = Color.Gray
        show_form.AppendText(one_flash_data_packet.parsing)


        show_grid.Rows(grid_line).Cells(form_grid1.data_parsing).Value = one_flash_data_packet.parsing

        ' The record is appended before the interval is computed, because Get_Data_Time_Difference
        ' compares the last two entries, so this record must already be last.
        Log_Data.Add(one_flash_data_packet)
        Grid_ADD_LOG_Data(Log_Data, Grid1)

        show_grid.Rows(grid_line).Cells(form_grid1.data_interval_time).Value = Get_Data_Time_Difference(Log_Data)
    End Sub

    ''' <summary>
    ''' Returns the milliseconds between the last two entries of data_list, newest minus the one
    ''' before, or 0 while the list holds fewer than two; the caller must append the new record
    ''' first.
    ''' </summary>
    Public Function Get_Data_Time_Difference(ByVal data_list As List(Of Parsing_Data_List)) As Long
        Dim Time_Difference As Long = 0
        Dim time_t_one As LOG_DATE = New LOG_DATE
        Dim time_t_two As LOG_DATE = New LOG_DATE
        Dim list_cont As Integer = data_list.Count

        Console.WriteLine(String.Format("now list num:{0:00}", list_cont))
        If list_cont >= 2 Then
            ' Year gets 2000 added, and a month or day of 0 becomes 1, because the DateTime
            ' constructor rejects 0 for both. Other out-of-range fields, such as month 13 or hour
            ' 24, make that constructor throw, and nothing here catches it.
            time_t_one.year = data_list(list_cont - 1).tick.year + 2000
            If data_list(list_cont - 1).tick.month = 0 Then
                time_t_one.month = data_list(list_cont - 1).tick.month + 1
            Else
                time_t_one.month = data_list(list_cont - 1).tick.month
            End If
            If data_list(list_cont - 1).tick.day = 0 Then
                time_t_one.day = data_list(list_cont - 1).tick.day + 1
            Else
                time_t_one.day = data_list(list_cont - 1).tick.day
            End If
            time_t_one.hour = data_list(list_cont - 1).tick.hour
            time_t_one.minute = data_list(list_cont - 1).tick.minute
            time_t_one.second = data_list(list_cont - 1).tick.second
            time_t_one.milliscond = data_list(list_cont - 1).tick.milliscond

            time_t_two.year = data_list(list_cont - 2).tick.year + 2000
            If data_list(list_cont - 2).tick.month = 0 Then
                time_t_two.month = data_list(list_cont - 2).tick.month + 1
            Else
                time_t_two.month = data_list(list_cont - 2).tick.month
            End If
            If data_list(list_cont - 2).tick.day = 0 Then
                time_t_two.day = data_list(list_cont - 2).tick.day + 1
            Else
                time_t_two.day = data_list(list_cont - 2).tick.day
            End If
            time_t_two.hour = data_list(list_cont - 2).tick.hour
            time_t_two.minute = data_list(list_cont - 2).tick.minute
            time_t_two.second = data_list(list_cont - 2).tick.second
            time_t_two.milliscond = data_list(list_cont - 2).tick.milliscond

            Console.WriteLine(String.Format("时间：{0}-{1}-{2} {3}:{4}:{5}.{6}", time_t_one.year, time_t_one.month, time_t_one.day, time_t_one.hour, time_t_one.minute, time_t_one.second, time_t_one.milliscond))
            Console.WriteLine(String.Format("时间：{0}-{1}-{2} {3}:{4}:{5}.{6}", time_t_two.year, time_t_two.month, time_t_two.day, time_t_two.hour, time_t_two.minute, time_t_two.second, time_t_two.milliscond))

            ' Only whole seconds go into the DateTime values; milliseconds are added separately
            ' below, so sub-second detail survives.
            Dim time_type_t1 As DateTime = New DateTime(time_t_one.year, time_t_one.month, time_t_one.day, time_t_one.hour, time_t_one.minute, time_t_one.second)
            Dim time_type_t2 As DateTime = New DateTime(time_t_two.year, time_t_two.month, time_t_two.day, time_t_two.hour, time_t_two.minute, time_t_two.second)

            ' Example: 12:34:56.789 followed by 12:34:58.100 gives DateDiff 2 s, then 2 * 1000 +
            ' (100 - 789) = 1311 ms. A later record with an earlier timestamp gives a negative
            ' result.
            Time_Difference = DateDiff(DateInterval.Second, time_type_t2, time_type_t1)
            Console.WriteLine($"时间戳：{Time_Difference}s")
            Time_Difference = Time_Difference * 1000 + ((time_t_one.milliscond) - time_t_two.milliscond)
            Console.WriteLine($"时间戳：{Time_Difference}ms")
        End If
        Return Time_Difference
    End Function


    ''' <summary>
    ''' Returns the milliseconds from the last entry of data_list to data, a record not yet in the
    ''' list. File_Data_Parsing_To_List calls it before Log_Data.Add; calling it after would measure
    ''' the record against itself. With an empty list, i.e. for a file's first record, the result is
    ''' 0. Date normalisation and arithmetic match Get_Data_Time_Difference.
    ''' </summary>
    Public Function Get_Data_Time_Difference2(ByVal data_list As List(Of Parsing_Data_List), ByVal data As Parsing_Data_List) As Long
        Dim Time_Difference As Long = 0
        Dim time_t_one As LOG_DATE = New LOG_DATE
        Dim time_t_two As LOG_DATE = New LOG_DATE
        Dim list_cont As Integer = data_list.Count

        Console.WriteLine(String.Format("now list num:{0:00}", list_cont))
        If list_cont >= 1 Then
            time_t_one.year = data.tick.year + 2000
            If data.tick.month = 0 Then
                time_t_one.month = data.tick.month + 1
            Else
                time_t_one.month = data.tick.month
            End If
            If data.tick.day = 0 Then
                time_t_one.day = data.tick.day + 1
            Else
                time_t_one.day = data.tick.day
            End If
            time_t_one.hour = data.tick.hour
            time_t_one.minute = data.tick.minute
            time_t_one.second = data.tick.second
            time_t_one.milliscond = data.tick.milliscond

            time_t_two.year = data_list(list_cont - 1).tick.year + 2000
            If data_list(list_cont - 1).tick.month = 0 Then
                time_t_two.month = data_list(list_cont - 1).tick.month + 1
            Else
                time_t_two.month = data_list(list_cont - 1).tick.month
            End If
            If data_list(list_cont - 1).tick.day = 0 Then
                time_t_two.day = data_list(list_cont - 1).tick.day + 1
            Else
                time_t_two.day = data_list(list_cont - 1).tick.day
            End If
            time_t_two.hour = data_list(list_cont - 1).tick.hour
            time_t_two.minute = data_list(list_cont - 1).tick.minute
            time_t_two.second = data_list(list_cont - 1).tick.second
            time_t_two.milliscond = data_list(list_cont - 1).tick.milliscond

            Console.WriteLine(String.Format("时间：{0}-{1}-{2} {3}:{4}:{5}.{6}", time_t_one.year, time_t_one.month, time_t_one.day, time_t_one.hour, time_t_one.minute, time_t_one.second, time_t_one.milliscond))
            Console.WriteLine(String.Format("时间：{0}-{1}-{2} {3}:{4}:{5}.{6}", time_t_two.year, time_t_two.month, time_t_two.day, time_t_two.hour, time_t_two.minute, time_t_two.second, time_t_two.milliscond))

            Dim time_type_t1 As DateTime = New DateTime(time_t_one.year, time_t_one.month, time_t_one.day, time_t_one.hour, time_t_one.minute, time_t_one.second)
            Dim time_type_t2 As DateTime = New DateTime(time_t_two.year, time_t_two.month, time_t_two.day, time_t_two.hour, time_t_two.minute, time_t_two.second)

            Time_Difference = DateDiff(DateInterval.Second, time_type_t2, time_type_t1)
            Console.WriteLine($"时间戳：{Time_Difference}s")
            Time_Difference = Time_Difference * 1000 + ((time_t_one.milliscond) - time_t_two.milliscond)
            Console.WriteLine($"时间戳：{Time_Difference}ms")
        End If
        Return Time_Difference
    End Function

    ''' <summary>
    ''' Adds relay-level decoding for the frame bytes of a Device_COMM payload. Port 3 hands
    ''' pack_data and buf1 to Form_C5IO.Parse_RelayData_Protocol_Content and returns whatever buf1
    ''' holds afterwards. Ports 0 to 2 and any other value return an empty string, and the call's
    ''' return value does not change the result.
    ''' </summary>
    Public Function Parses_The_RelayContent_Of_The_Packet(ByVal pack_data() As Byte, ByVal port As Byte) As String
        Dim buf1 As String = ""
        Select Case port
            Case 0
            Case 1
            Case 2
            Case 3
                If (Form_C5IO.Parse_RelayData_Protocol_Content(pack_data, buf1) = 0) Then
                End If
        End Select
        Return buf1
    End Function

    ''' <summary>
    ''' Gives display names for the record-type byte; any byte outside 1 to 7 gets the type-error
    ''' text rather than an exception.
    ''' </summary>
    Public Function Parsing_Data_Type(ByVal data_type As Byte) As String
        Dim type_str As String
        Select Case data_type
            Case log_type.Launcher
                type_str = "Launcher信息"
            Case log_type.SYS_Record
                type_str = "RCU运行信息"
            Case log_type.Device_COMM
                type_str = "设备通讯"
            Case log_type.Device_Online
                type_str = "设备通讯状态"
            Case log_type.Global_Parameters
                type_str = "全局状态"
            Case log_type.Net_COMM
                type_str = "网络通讯"
            Case log_type.Logic_Record
                type_str = "逻辑处理"
            Case Else
                type_str = "类型错误"
        End Select
        Return type_str
    End Function

    ''' <summary>
    ''' Returns 0 for a known record type (1 to 7) and 1 for anything else.
    ''' </summary>
    Public Function Judge_Data_Type_Correct(ByVal data_type As Byte) As Byte
        Select Case data_type
            Case log_type.Launcher
                Return 0
            Case log_type.SYS_Record
                Return 0
            Case log_type.Device_COMM
                Return 0
            Case log_type.Device_Online
                Return 0
            Case log_type.Global_Parameters
                Return 0
            Case log_type.Net_COMM
                Return 0
            Case log_type.Logic_Record
                Return 0
            Case Else
                Return 1
        End Select
    End Function

    ''' <summary>
    ''' Each log_type has its own parser, which receives only the payload, without header or
    ''' trailer.
    ''' </summary>
    Public Function Parsing_Data_Content(ByVal data_type As Byte, ByVal data_content() As Byte) As String
        Dim parsing_data As String = "无"

        Select Case data_type
            Case log_type.Launcher
                parsing_data = Parsing_LogData_Launcher_Content(data_content)
            Case log_type.SYS_Record
                parsing_data = Parsing_LogData_SYS_Record_Content(data_content)
            Case log_type.Device_COMM
                parsing_data = Parsing_LogData_Device_COMM_Content(data_content)
            Case log_type.Device_Online
                parsing_data = Parsing_LogData_Device_Online_Content(data_content)
            Case log_type.Global_Parameters
                parsing_data = Parsing_LogData_Global_Parameters_Content(data_content)
            Case log_type.Net_COMM
                parsing_data = Parsing_LogData_Net_COMM_Content(data_content)
            Case log_type.Logic_Record
                parsing_data = Parsing_LogData_Logic_Record_Content(data_content)
            ' Unknown types fall back to a fixed error text instead of throwing.
            Case Else
                parsing_data = " 数据类型错误"
        End Select
        Return parsing_data
    End Function

    ''' <summary>
    ''' Byte 0 selects the Launcher event and byte 1 carries its status. Every sub-code except
    ''' Write_Flash and unknown codes reads byte 1, and there is no Try here, so those records need
    ''' a payload of at least two bytes.
    ''' </summary>
    Public Function Parsing_LogData_Launcher_Content(ByVal data_content() As Byte) As String
        Dim parsing_data As String

        ' App_Check statuses 0 to 9 each have their own text; any other status gets the generic
        ' data-error suffix.
        Select Case data_content(0)
            Case LLauncher.App_Check
                parsing_data = "校验APP:"
                If data_content(1) = 0 Then
                    parsing_data = parsing_data & "相同"
                ElseIf data_content(1) = 1 Then
                    parsing_data = parsing_data & "APP版本号不同"
                ElseIf data_content(1) = 2 Then
                    parsing_data = parsing_data & "特征区CRC不同"
                ElseIf data_content(1) = 3 Then
                    parsing_data = parsing_data & "Flash APP地址错误"
                ElseIf data_content(1) = 4 Then
                    parsing_data = parsing_data & "Flash APP数据校验错误"
                ElseIf data_content(1) = 5 Then
                    parsing_data = parsing_data & "Flash APP标志未置位"
                ElseIf data_content(1) = 6 Then
                    parsing_data = parsing_data & "Flash 特征区的CRC校验错误"
                ElseIf data_content(1) = 7 Then
                    parsing_data = parsing_data & "MCU Flash数据校验错误"
                ElseIf data_content(1) = 8 Then
                    parsing_data = parsing_data & "MCU Flash的APP标志未置位"
                ElseIf data_content(1) = 9 Then
                    parsing_data = parsing_data & "MCU Flash特征区的CRC校验错误"
                Else
                    parsing_data = parsing_data & $"数据错误"
                End If
            Case LLauncher.Factory_Reset
                parsing_data = "恢复出厂设置"
                If data_content(1) = 1 Then
                    parsing_data = parsing_data & "-成功"
                ElseIf data_content(1) = 2 Then
                    parsing_data = parsing_data & "-读取出厂APP失败"
                ElseIf data_content(1) = 3 Then
                    parsing_data = parsing_data & "-APP写入失败"
                Else
                    parsing_data = parsing_data & $"未知状态：{data_content(1):00}"
                End If
            Case LLauncher.Read_App
                parsing_data = "同步APP"
                If data_content(1) = 0 Then
                    parsing_data = parsing_data & "成功"
                ElseIf data_content(1) = 1 Then
                    parsing_data = parsing_data & "失败"
                Else
                    parsing_data = parsing_data & $"未知状态：{data_content(1):00}"
                End If
            Case LLauncher.Write_Flash
                parsing_data = "写Flash"
            ' Reset-source codes 0 to 3 and 5 are named; 4 and anything else print the raw code
            ' with at least two digits.
            Case LLauncher.Reset_Source
                If (data_content(1) = 0) Then
                    parsing_data = "软件复位"
                ElseIf (data_content(1) = 1) Then
                    parsing_data = "上电复位"
                ElseIf (data_content(1) = 2) Then
                    parsing_data = "看门狗超时复位"
                ElseIf (data_content(1) = 3) Then
                    parsing_data = "外部手动复位"
                ElseIf (data_content(1) = 5) Then
                    parsing_data = "从下电模式唤醒时的复位"
                Else
                    parsing_data = $"复位源位置：{data_content(1):00}"
                End If
            ' Statuses 0 and 1 produce the same text here, whereas the SYS_Record RCUKey_State
            ' branch names only 1 to 4, so 0 there falls to the unknown-status text.
            Case LLauncher.RCUKey_State
                parsing_data = "RCU按键状态:"
                If (data_content(1) = 0) Then
                    parsing_data = parsing_data & "点按"
                ElseIf (data_content(1) = 1) Then
                    parsing_data = parsing_data & "点按"
                ElseIf (data_content(1) = 2) Then
                    parsing_data = parsing_data & "长按"
                ElseIf (data_content(1) = 3) Then
                    parsing_data = parsing_data & "长按松开"
                ElseIf (data_content(1) = 4) Then
                    parsing_data = parsing_data & "达到恢复出厂设置条件"
                Else
                    parsing_data = parsing_data & $"未知状态：{data_content(1):00}"
                End If
            Case Else
                parsing_data = " 数据类型错误"
        End Select
        Return parsing_data
    End Function

    ''' <summary>
    ''' Uses the same byte-0 sub-code scheme as the Launcher parser, but wrapped in Try, so any
    ''' index past the end of a short payload turns the whole result into the generic data-error
    ''' text. The fixed layouts need at least 2 bytes for the single-status sub-codes, 3 for
    ''' DevInfo_Error and API_State, 20 for NET_DafaultARGC and 23 for NET_ARGC.
    ''' </summary>
    Public Function Parsing_LogData_SYS_Record_Content(ByVal data_content() As Byte) As String
        Dim parsing_data As String
        Dim calculate_Idx As Byte
        calculate_Idx = data_content(0)
        Try
            Select Case calculate_Idx
                Case LSYS.PHY_Change
                    If data_content(1) = 0 Then
                        parsing_data = "网线已拔出"
                    ElseIf data_content(1) = 1 Then
                        parsing_data = "网线已插入"
                    Else
                        parsing_data = $"PHY状态错误：{data_content(1)}"
                    End If
                Case LSYS.DevInfo_Error
                    parsing_data = $"SRAM设备类型：{data_content(1)} 地址：{data_content(2)} 链表信息读取错误"
                ' Two independent codes: byte 1 is the upgrade path (1 serial, 2 network) and byte
                ' 2 the outcome (1 to 6); the two texts are concatenated.
                Case LSYS.API_State
                    If data_content(1) = 1 Then
                        parsing_data = "串口升级 "
                    ElseIf data_content(1) = 2 Then
                        parsing_data = "网络升级 "
                    Else
                        parsing_data = "错误升级类型 "
                    End If

                    If data_content(2) = 1 Then
                        parsing_data = parsing_data & "写入成功"
                    ElseIf data_content(2) = 2 Then
                        parsing_data = parsing_data & "写入失败"
                    ElseIf data_content(2) = 3 Then
                        parsing_data = parsing_data & "文件块数错误"
                    ElseIf data_content(2) = 4 Then
                        parsing_data = parsing_data & "MD5校验错误"
                    ElseIf data_content(2) = 5 Then
                        parsing_data = parsing_data & "CRC校验错误"
                    ElseIf data_content(2) = 6 Then
                        parsing_data = parsing_data & "跳转Launcher"
                    Else
                        parsing_data = parsing_data & "未知状态"
                    End If
                ' Bytes 1 to 22 hold five address groups in order: device IP (4 bytes), MAC (6),
                ' then server IP, TFTP server IP and MQTT server IP (4 each). All are printed in
                ' decimal with dots, the MAC included.
                Case LSYS.NET_ARGC
                    parsing_data = "网络初始化完成后参数：" & vbCrLf
                    parsing_data = parsing_data & $"IP : {data_content(1)}.{data_content(2)}.{data_content(3)}.{data_content(4)}" & vbCrLf
                    parsing_data = parsing_data & $"MAC : {data_content(5)}.{data_content(6)}.{data_content(7)}.{data_content(8)}.{data_content(9)}.{data_content(10)}" & vbCrLf
                    parsing_data = parsing_data & $"服务器IP : {data_content(11)}.{data_content(12)}.{data_content(13)}.{data_content(14)}" & vbCrLf
                    parsing_data = parsing_data & $"TFTP服务器IP : {data_content(15)}.{data_content(16)}.{data_content(17)}.{data_content(18)}" & vbCrLf
                    parsing_data = parsing_data & $"MQTT服务器IP : {data_content(19)}.{data_content(20)}.{data_content(21)}.{data_content(22)}" & vbCrLf

                Case LSYS.MQTT_ARGC
                    parsing_data = "MQTT参数 --- 还没解析"
                Case LSYS.NetComm_State
                    If data_content(1) = 0 Then
                        parsing_data = "服务器离线"
                    ElseIf data_content(1) = 1 Then
                        parsing_data = "本地服务器通信正常"
                    ElseIf data_content(1) = 2 Then
                        parsing_data = "云端服务器通信正常"
                    Else
                        parsing_data = "云端通讯状态 - 未知状态"
                    End If
                ' Bytes 1 to 16 are IP, gateway, subnet mask and DNS, 4 bytes each. Bytes 17 to 19
                ' are flags where one value selects the first text (17 = 1, 18 = 2, 19 = 1), and
                ' every other value takes the opposite branch.
                Case LSYS.NET_DafaultARGC
                    parsing_data = "网络默认参数：" & vbCrLf
                    parsing_data = parsing_data & $"IP : {data_content(1)}.{data_content(2)}.{data_content(3)}.{data_content(4)}" & vbCrLf
                    parsing_data = parsing_data & $"网关 : {data_content(5)}.{data_content(6)}.{data_content(7)}.{data_content(8)}" & vbCrLf
                    parsing_data = parsing_data & $"子网掩码 : {data_content(9)}.{data_content(10)}.{data_content(11)}.{data_content(12)}" & vbCrLf
                    parsing_data = parsing_data & $"DNS_IP : {data_content(13)}.{data_content(14)}.{data_content(15)}.{data_content(16)}" & vbCrLf
                    If (data_content(17) = 1) Then
                        parsing_data = parsing_data & "该参数是PC工具设置下发的" & vbCrLf
                    Else
                        parsing_data = parsing_data & "主机默认参数" & vbCrLf
                    End If
                    If (data_content(18) = 2) Then
                        parsing_data = parsing_data & "DHCP功能已关闭" & vbCrLf
                    Else
                        parsing_data = parsing_data & "DHCP功能已开启" & vbCrLf
                    End If
                    If (data_content(19) = 1) Then
                        parsing_data = parsing_data & "使用本地服务器" & vbCrLf
                    Else
                        parsing_data = parsing_data & "使用云端服务器" & vbCrLf
                    End If

                Case LSYS.RCUKey_State
                    parsing_data = "RCU按键状态:"
                    If (data_content(1) = 1) Then
                        parsing_data = parsing_data & "点按"
                    ElseIf (data_content(1) = 2) Then
                        parsing_data = parsing_data & "长按"
                    ElseIf (data_content(1) = 3) Then
                        parsing_data = parsing_data & "长按松开"
                    ElseIf (data_content(1) = 4) Then
                        parsing_data = parsing_data & "达到恢复出厂设置条件"
                    Else
                        parsing_data = parsing_data & $"未知状态：{data_content(1):00}"
                    End If
                Case Else
                    parsing_data = $"系统运行信息 类型错误{calculate_Idx}"
            End Select
        Catch ex As Exception
            parsing_data = "数据异常----"
        End Try
        Return parsing_data
    End Function


    ''' <summary>
    ''' Device_COMM payloads carry the action at byte 0, the port at byte 1, a little-endian baud
    ''' rate at bytes 2 to 5, and the serial frame from byte 6 onward, copied to buf. Indexes 0 and
    ''' 1 are read before the length test, so a payload needs two bytes to get that far. Under seven
    ''' bytes the function returns Nothing, which becomes the record's parsing text.
    ''' </summary>
    Public Function Parsing_LogData_Device_COMM_Content(ByVal data_content() As Byte) As String
        Dim Action_Type As Byte = data_content(0)
        Dim port As Byte = data_content(1)
        Dim parsing_data As String = Nothing
        Dim baud As UInt32

        If data_content.Length < 7 Then
            Return parsing_data
        End If
        ' An upper bound of Length - 7 gives Length - 6 elements, exactly the bytes from offset 6
        ' to the end.
        Dim buf((data_content.Length - 1) - 6) As Byte
        Array.Copy(data_content, 6, buf, 0, data_content.Length - 6)


        ' The value is built from the high byte down; for example, bytes 2 to 5 = 80 25 00 00 give
        ' 0x00002580 = 9600.
        baud = data_content(5)
        baud = baud << 8 Or data_content(4)
        baud = baud << 8 Or data_content(3)
        baud = baud << 8 Or data_content(2)


        Select Case Action_Type
            ' Adjust_Baud shifts the layout by one: byte 1 is a device type, byte 2 its address
            ' and the baud rate sits in bytes 3 to 6, so the general baud value and buf are not
            ' used for this action.
            Case LCOMM.Adjust_Baud
                baud = data_content(6)
                baud = baud << 8 Or data_content(5)
                baud = baud << 8 Or data_content(4)
                baud = baud << 8 Or data_content(3)
                parsing_data = Obtaining_The_Device_Type(data_content(1))
                parsing_data = parsing_data & $" 地址:{data_content(2)}"
                parsing_data = parsing_data & $" 切换波特率:{baud}" & vbCrLf
                ' Only 11-byte payloads carry a reason code at [7], a failure count at [8] and, for
                ' reason 2, the total packet count at [9].
                If data_content.Length = 11 Then
                    If data_content(7) = 1 Then
                        parsing_data = parsing_data & String.Format(" 连续通讯失败{0}次", data_content(8)) & vbCrLf
                    ElseIf data_content(7) = 2 Then
                        parsing_data = parsing_data & String.Format(" 通讯百分比达到上限 失败次数:{0},记录总包数:{1}", data_content(8), data_content(9)) & vbCrLf
                    Else
                    End If
                End If
            ' The three traffic actions print port, baud and the frame bytes from buf in hex;
            ' protocol decoding of those bytes is done only by the detail parser.
            Case LCOMM.ASK_TO_Reply
                parsing_data = String.Format("Port_{0} ", port)
                parsing_data = parsing_data & String.Format("Baud:{0} ", baud)
                parsing_data = parsing_data & $"轮询变化:" & BitConverter.ToString(buf).Replace("-", " ") & vbCrLf
            Case LCOMM.Control_Reply
                parsing_data = String.Format("Port_{0} ", port)
                parsing_data = parsing_data & String.Format("Baud:{0} ", baud)
                parsing_data = parsing_data & "控制回复:" & BitConverter.ToString(buf).Replace("-", " ") & vbCrLf
            Case LCOMM.Send_Control
                parsing_data = String.Format("Port_{0} ", port)
                parsing_data = parsing_data & String.Format("Baud:{0} ", baud)
                parsing_data = parsing_data & "控制下发:" & BitConverter.ToString(buf).Replace("-", " ") & vbCrLf
            ' Unknown actions dump the whole payload, action byte included.
            Case Else
                parsing_data = "类型错误:" & BitConverter.ToString(data_content).Replace("-", " ")
        End Select
        Return parsing_data
    End Function

    ''' <summary>
    ''' Reads three fixed bytes: device type, address and state (1 online, 2 offline). There is no
    ''' Try here, so a payload shorter than three bytes throws.
    ''' </summary>
    Public Function Parsing_LogData_Device_Online_Content(ByVal data_content() As Byte) As String

        Dim type As Byte = data_content(0)
        Dim address As Byte = data_content(1)
        Dim state As Byte = data_content(2)
        Dim parsing_data As String = Obtaining_The_Device_Type(type)
        parsing_data = parsing_data & $" 地址:{address} "
        If state = LOG_DEV_State.Offline Then
            parsing_data = parsing_data & $"离线" & vbCrLf
        ElseIf state = LOG_DEV_State.Online Then
            parsing_data = parsing_data & $"在线" & vbCrLf
        Else
            parsing_data = parsing_data & $"状态错误:{state}" & vbCrLf
        End If
        Return parsing_data
    End Function

    ''' <summary>
    ''' No field decoding is done: the fixed prefix is followed by the whole payload in hex.
    ''' </summary>
    Public Function Parsing_LogData_Global_Parameters_Content(ByVal data_content() As Byte) As String
        Dim parsing_data As String
        parsing_data = "所有设备状态定期保存数据解析" & BitConverter.ToString(data_content).Replace("-", " ")
        Return parsing_data
    End Function

    ''' <summary>
    ''' Both directions share one layout: byte 1 is the socket id, bytes 2 to 5 the IPv4 address,
    ''' bytes 6 and 7 a little-endian port (50 1F gives 8016), and the data follows from byte 8. A
    ''' payload too short for the fixed fields throws inside the Try and falls back to hex of
    ''' everything after byte 0.
    ''' </summary>
    Public Function Parsing_LogData_Net_COMM_Content(ByVal data_content() As Byte) As String
        Dim parsing_data As String
        Dim IP_Port As UInt16

        Select Case data_content(0)
            Case LNetComm.N_Recv
                Try
                    parsing_data = String.Format("网络接收数据 SocketId{0}  ", data_content(1))
                    parsing_data = parsing_data & String.Format("IP:{0}.{1}.{2}.{3}", data_content(2), data_content(3), data_content(4), data_content(5))
                    IP_Port = data_content(7)
                    IP_Port = IP_Port << 8 Or data_content(6)
                    parsing_data = parsing_data & String.Format("Port:{0}", IP_Port)

                    ' Skip(8) on a payload of exactly eight bytes gives an empty data part rather
                    ' than an error.
                    parsing_data = parsing_data & BitConverter.ToString(data_content.Skip(8).ToArray()).Replace("-", " ")
                Catch ex As Exception
                    parsing_data = "网络数据解析错误：" & BitConverter.ToString(data_content.Skip(1).ToArray()).Replace("-", " ")
                End Try
            Case LNetComm.N_Send
                Try
                    parsing_data = String.Format("网络发送数据 SocketId{0}  ", data_content(1))
                    parsing_data = parsing_data & String.Format("IP:{0}.{1}.{2}.{3}", data_content(2), data_content(3), data_content(4), data_content(5))
                    IP_Port = data_content(7)
                    IP_Port = IP_Port << 8 Or data_content(6)
                    parsing_data = parsing_data & String.Format("Port:{0}", IP_Port)

                    parsing_data = parsing_data & BitConverter.ToString(data_content.Skip(8).ToArray()).Replace("-", " ")
                Catch ex As Exception
                    parsing_data = "网络数据解析错误：" & BitConverter.ToString(data_content.Skip(1).ToArray()).Replace("-", " ")
                End Try
            Case Else
                parsing_data = "网络处理信息记录类型错误"
        End Select
        Return parsing_data
    End Function

    ''' <summary>
    ''' Sub-code 1 turns bytes 1 onward into text with Encoding.Default, so the result depends on
    ''' the platform's default encoding. Other sub-codes dump the whole payload, sub-code included,
    ''' in hex.
    ''' </summary>
    Public Function Parsing_LogData_Logic_Record_Content(ByVal data_content() As Byte) As String
        Dim parsing_data As String
        Dim data_content_temp() As Byte
        ' Skip(1) on a one-byte payload gives an empty array, so a sub-code-only debug record
        ' yields just the prefix.
        data_content_temp = data_content.Skip(1).ToArray()
        Select Case data_content(0)
            Case LLogic.L_DebugString
                parsing_data = "调试日志 : " & System.Text.Encoding.Default.GetString(data_content_temp)
            Case Else
                parsing_data = "事件处理记录信息解析 : " & BitConverter.ToString(data_content).Replace("-", " ")
        End Select
        Return parsing_data
    End Function

    ''' <summary>
    ''' Resets Grid1 to a header row plus five empty rows and eight columns, with DisplayRowNumber
    ''' on. Columns 1 to 7 hold type, sequence number, date, time, interval, length and parsed text,
    ''' matching the cell numbers Grid_ADD_LOG_Data writes. Redraw stays off until every setting is
    ''' applied.
    ''' </summary>
    Private Sub Grid_Format_initial()
        With Grid1
            .AutoRedraw = False
            ' Rows counts the header, so records fill rows 1 to 5 before Grid_ADD_LOG_Data has to
            ' add any.
            .Rows = 6
            .Cols = 8
            .DefaultFont = New Font("Tahoma", 8)
            .ExtendLastCol = True
            .BackColor1 = Color.FromArgb(231, 235, 247)
            .GridColor = Color.FromArgb(148, 190, 231)

            .Cell(0, 1).Text = "类型"
            .Cell(0, 2).Text = "序号"
            .Cell(0, 3).Text = "日期"
            .Cell(0, 4).Text = "时间"
            .Cell(0, 5).Text = "间隔时间(ms)"
            .Cell(0, 6).Text = "数据长度"
            .Cell(0, 7).Text = "数据内容"
            .Column(1).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(2).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(3).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(4).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(5).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(6).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(7).CellType = FlexCell.CellTypeEnum.TextBox

            .Column(1).Alignment = FlexCell.AlignmentEnum.CenterMiddle
            .Column(2).Alignment = FlexCell.AlignmentEnum.CenterMiddle
            .Column(3).Alignment = FlexCell.AlignmentEnum.CenterMiddle
            .Column(4).Alignment = FlexCell.AlignmentEnum.CenterMiddle
            .Column(5).Alignment = FlexCell.AlignmentEnum.CenterMiddle
            .Column(6).Alignment = FlexCell.AlignmentEnum.CenterMiddle
            .Column(7).Alignment = FlexCell.AlignmentEnum.LeftMiddle

            .SelectionMode = FlexCell.SelectionModeEnum.ByRow
            .DisplayRowNumber = True
            .AutoRedraw = True
            .Refresh()
        End With
    End Sub

    ''' <summary>
    ''' Decodes every validated frame in order into Log_Data and Grid1, showing progress in
    ''' tb_DataLen and tb_DataProcessingIdx. Each frame goes through header fields, packed date and
    ''' millisecond time, a one-day hour wrap, payload copy and type-specific parsing. Then comes
    ''' the interval against the previous record, and finally the append and draw.
    ''' </summary>
    Public Sub File_Data_Parsing_To_List(ByVal file_data As List(Of Byte()))
        Dim data_datalen As Integer
        data_datalen = file_data.Count
        Console.WriteLine($"当前有效数据总包数:{data_datalen}")
        tb_DataLen.Text = data_datalen
        For pac_idx As Integer = 0 To data_datalen - 1
            tb_DataProcessingIdx.Text = pac_idx
            Dim one_flash_data_packet As Parsing_Data_List = New Parsing_Data_List
            Dim data32 As Integer
            Dim data16 As Integer
            Dim data8 As Integer

            one_flash_data_packet.original_data = file_data(pac_idx)
            one_flash_data_packet.sn = file_data(pac_idx)(LOG_DATA_FORMAT.SN)
            one_flash_data_packet.type = file_data(pac_idx)(LOG_DATA_FORMAT.Type)

            data8 = file_data(pac_idx)(LOG_DATA_FORMAT.Len_8)
            ' A len above Log_Data_Len_Max ends the whole loop with Return, not just this frame.
            ' Frames cut by File_Data_Processed are under 512 bytes, so their len is at most 499.
            one_flash_data_packet.len = (file_data(pac_idx)(LOG_DATA_FORMAT.Len) Or data8 << 8) - (LOG_DATA_FORMAT.Data)

            If (one_flash_data_packet.len > Log_Data_Len_Max) Then
                Return
            End If

            ' Date and time are unpacked as in Parsing_a_piece_of_data: the date big-endian at
            ' offsets 5 and 6, the time little-endian at 8 to 11.
            data16 = file_data(pac_idx)(LOG_DATA_FORMAT.Date_L) And &HFF
            data8 = file_data(pac_idx)(LOG_DATA_FORMAT.Date_H)
            data16 = data16 Or data8 << 8

            data32 = file_data(pac_idx)(LOG_DATA_FORMAT.Time8B)
            data8 = file_data(pac_idx)(LOG_DATA_FORMAT.Time16B)
            data32 = data32 Or data8 << 8
            data8 = file_data(pac_idx)(LOG_DATA_FORMAT.Time24B)
            data32 = data32 Or data8 << 16
            data8 = file_data(pac_idx)(LOG_DATA_FORMAT.Time32B)
            data32 = data32 Or data8 << 24

            one_flash_data_packet.tick.year = data16 >> 10 And 31	'#define TICK_YEAR(par)	( ((par) >> 10) & 31 )
            one_flash_data_packet.tick.month = (data16 >> 5) And 31	'#define TICK_MONTH(par) ( ((par) >> 5)  & 31 )
            one_flash_data_packet.tick.day = data16 And 31	'#define TICK_DAY(par)   ( (par) & 31 )

            one_flash_data_packet.tick.hour = (data32) \ 3600000

            data8 = (data32) Mod 3600000
            one_flash_data_packet.tick.minute = (data8) \ 60000

            data8 = data8 Mod 60000
            one_flash_data_packet.tick.second = (data8) \ 1000
            one_flash_data_packet.tick.milliscond = (data8) Mod 1000

            ' Only one 24-hour wrap is applied. The day after a month's last day is the 1st of the
            ' next month, and after December the year moves on too.
            If (one_flash_data_packet.tick.hour >= 24) Then
                ' Example: hour 25 on day 31 of month 1 becomes hour 1 on day 32, which exceeds 31
                ' and rolls to day 1 of month 2. Month 12 rolls to 12 Mod 12 + 1 = 1, and the year
                ' offset goes up by one. A month outside 1 to 12 skips the check and leaves only
                ' the incremented day.
                one_flash_data_packet.tick.hour -= 24
                one_flash_data_packet.tick.day += 1
                ' AndAlso keeps Date.DaysInMonth from ever receiving a month outside 1 to 12,
                ' which it would reject.
                If (one_flash_data_packet.tick.month >= 1 And one_flash_data_packet.tick.month <= 12) AndAlso one_flash_data_packet.tick.day > Date.DaysInMonth(one_flash_data_packet.tick.year + 2000, one_flash_data_packet.tick.month) Then
                    one_flash_data_packet.tick.day = 1
                    one_flash_data_packet.tick.month = one_flash_data_packet.tick.month Mod 12 + 1
                    If one_flash_data_packet.tick.month = 1 Then one_flash_data_packet.tick.year += 1
                End If
            End If


            ' Every frame from File_Data_Processed has at least 14 bytes, so len is at least 2 and
            ' data_len at least 1; the UInt16 subtraction stays non-negative for these frames.
            Dim data_len As UInt16 = one_flash_data_packet.len - 1
            Dim data_content() As Byte = New Byte(data_len - 1) {}
            Array.Copy(file_data(pac_idx), LOG_DATA_FORMAT.Data, data_content, 0, data_len)
            one_flash_data_packet.data = data_content
            Dim parsing_string As String = BitConverter.ToString(data_content)
            parsing_string = parsing_string.Replace("-", " ")
            Console.WriteLine(String.Format("parsing_string:{0}", parsing_string))
            ' Each record writes three lines to the File_Info debug window: payload hex, the
            ' header summary and the parsed text.
            PELRETIA_INFO.Debug_Info_Display_On_Window(DEBUG_WIN.File_Info, parsing_string, Color.Tan)

            parsing_string = String.Format("Data SN:{0:d} TYPE:{1:d} Len:{2:d} data_date:{3:X} hour_tick:{4:X}", one_flash_data_packet.sn, one_flash_data_packet.type, one_flash_data_packet.len, data16, data32)
            Console.WriteLine(parsing_string)
            PELRETIA_INFO.Debug_Info_Display_On_Window(DEBUG_WIN.File_Info, parsing_string, Color.SlateGray)

            one_flash_data_packet.parsing = Parsing_Data_Content(one_flash_data_packet.type, data_content)

            Console.WriteLine(one_flash_data_packet.parsing)
            ' This must run before Log_Data.Add below, because Get_Data_Time_Difference2 measures
            ' from the list's current last entry to this record.
            one_flash_data_packet.interval_time = Get_Data_Time_Difference2(Log_Data, one_flash_data_packet)

            PELRETIA_INFO.Debug_Info_Display_On_Window(DEBUG_WIN.File_Info, one_flash_data_packet.parsing, Color.Magenta)

            Log_Data.Add(one_flash_data_packet)

            ' Grid_ADD_LOG_Data draws the list's last entry, which is this record only because it
            ' was just appended.
            Grid_ADD_LOG_Data(Log_Data, Grid1)

            ' The short wait, with messages pumped, lets the grid and progress boxes repaint while
            ' the loop runs, at a cost of about a millisecond or more per record.
            delay(1)
            ' The window may have been closed while delay let messages through.
            If IsDisposed Then Return

        Next


    End Sub

    ''' <summary>
    ''' Writes the last entry of data_list into grid row data_list.Count, with row 0 as the header,
    ''' so entry i always sits in row i + 1. A row is appended only when Count exceeds Rows - 1;
    ''' callers add one record per call, so one AddItem keeps up. Example: with 6 rows, the sixth
    ''' record finds 6 &gt; 5, adds a row and writes into row 6.
    ''' </summary>
    Public Sub Grid_ADD_LOG_Data(ByVal data_list As List(Of Parsing_Data_List), ByVal show_grid As FlexCell.Grid)
        If (data_list.Count > (show_grid.Rows - 1)) Then
            Console.WriteLine("Grid - 添加新行")
            show_grid.AddItem(" ", True)
        End If
        Dim list_cont As Integer = (data_list.Count - 1)
        Dim msg As String = $"List Count:{list_cont} Rows:{show_grid.Rows}"
        Console.WriteLine(msg)
        PELRETIA_INFO.Debug_Info_Display_On_Window(DEBUG_WIN.File_Info, msg, Color.Blue)
        show_grid.Cell(data_list.Count, 1).Text = Parsing_Data_Type(data_list(list_cont).type)
        show_grid.Cell(data_list.Count, 2).Text = data_list(list_cont).sn
        show_grid.Cell(data_list.Count, 6).Text = data_list(list_cont).len
        ' Date and time are zero-padded here, two digits each and three for milliseconds, unlike
        ' in the RichTextBox text.
        msg = String.Format("20{0:00}-{1:00}-{2:00}", data_list(list_cont).tick.year, data_list(list_cont).tick.month, data_list(list_cont).tick.day)
        show_grid.Cell(data_list.Count, 3).Text = msg

        msg = String.Format("{0:00}:{1:00}:{2:00}.{3:000}", data_list(list_cont).tick.hour, data_list(list_cont).tick.minute, data_list(list_cont).tick.second, data_list(list_cont).tick.milliscond)
        show_grid.Cell(data_list.Count, 4).Text = msg
        ' interval_time appears as it was set before the record was appended; a record that never
        ' had it set shows 0.
        show_grid.Cell(data_list.Count, 5).Text = data_list(list_cont).interval_time
        show_grid.Cell(data_list.Count, 7).Text = data_list(list_cont).parsing
    End Sub

    ''' <summary>
    ''' Detail-view variant of the Device_COMM parser with the same byte layout, except that
    ''' ASK_TO_Reply and Control_Reply also get relay decoding of buf. Send_Control and Adjust_Baud
    ''' get none, and 11-byte Adjust_Baud payloads get no reason text. There is no length test, so a
    ''' payload too short for the fields its action reads raises an exception, which the Try in
    ''' Grid1_RowColChange absorbs.
    ''' </summary>
    Public Function Expatiation_Parsing_LogData_Device_COMM_Content(ByVal data_content() As Byte) As String
        Dim Action_Type As Byte = data_content(0)
        Dim port As Byte = data_content(1)
        Dim parsing_data As String
        Dim baud As UInt32

        Dim buf((data_content.Length - 1) - 6) As Byte
        Array.Copy(data_content, 6, buf, 0, data_content.Length - 6)


        baud = data_content(5)
        baud = baud << 8 Or data_content(4)
        baud = baud << 8 Or data_content(3)
        baud = baud << 8 Or data_content(2)


        Select Case Action_Type
            Case LCOMM.Adjust_Baud
                baud = data_content(6)
                baud = baud << 8 Or data_content(5)
                baud = baud << 8 Or data_content(4)
                baud = baud << 8 Or data_content(3)
                parsing_data = Obtaining_The_Device_Type(data_content(1))
                parsing_data = parsing_data & $" 地址:{data_content(2)}"
                parsing_data = parsing_data & $" 切换波特率:{baud}" & vbCrLf
            Case LCOMM.ASK_TO_Reply
                parsing_data = String.Format("Port_{0} ", port)
                parsing_data = parsing_data & String.Format("Baud:{0} ", baud)
                parsing_data = parsing_data & $"轮询变化:" & BitConverter.ToString(buf).Replace("-", " ") & vbCrLf
                ' Relay decoding works on buf, the frame bytes from offset 6, and yields text only
                ' for port 3.
                parsing_data = parsing_data & Parses_The_RelayContent_Of_The_Packet(buf, port)
            Case LCOMM.Control_Reply
                parsing_data = String.Format("Port_{0} ", port)
                parsing_data = parsing_data & String.Format("Baud:{0} ", baud)
                parsing_data = parsing_data & "控制回复:" & BitConverter.ToString(buf).Replace("-", " ") & vbCrLf
                parsing_data = parsing_data & Parses_The_RelayContent_Of_The_Packet(buf, port)
            Case LCOMM.Send_Control
                parsing_data = String.Format("Port_{0} ", port)
                parsing_data = parsing_data & String.Format("Baud:{0} ", baud)
                parsing_data = parsing_data & "控制下发:" & BitConverter.ToString(buf).Replace("-", " ") & vbCrLf
            Case Else
                parsing_data = "类型错误:" & BitConverter.ToString(data_content).Replace("-", " ")
        End Select
        Return parsing_data
    End Function


    ''' <summary>
    ''' Same dispatch as Parsing_Data_Content, except that Device_COMM goes to the detail parser;
    ''' the grid-selection handler uses it for the detail pane.
    ''' </summary>
    Public Function Expatiation_Parsing_Data_Content(ByVal data_type As Byte, ByVal data_content() As Byte) As String
        Dim parsing_data As String = "无"

        Select Case data_type
            Case log_type.Launcher
                parsing_data = Parsing_LogData_Launcher_Content(data_content)
            Case log_type.SYS_Record
                parsing_data = Parsing_LogData_SYS_Record_Content(data_content)
            Case log_type.Device_COMM
                parsing_data = Expatiation_Parsing_LogData_Device_COMM_Content(data_content)
            Case log_type.Device_Online
                parsing_data = Parsing_LogData_Device_Online_Content(data_content)
            Case log_type.Global_Parameters
                parsing_data = Parsing_LogData_Global_Parameters_Content(data_content)
            Case log_type.Net_COMM
                parsing_data = Parsing_LogData_Net_COMM_Content(data_content)
            Case log_type.Logic_Record
                parsing_data = Parsing_LogData_Logic_Record_Content(data_content)
            Case Else
                parsing_data = "数据类型错误"
        End Select
        Return parsing_data
    End Function

    ''' <summary>
    ''' Numbers DataGridView row headers from 1 by writing the index + 1 whenever a row's state
    ''' changes.
    ''' </summary>
    Private Sub DataGridView1_RowStateChanged(sender As Object, e As DataGridViewRowStateChangedEventArgs)
        e.Row.HeaderCell.Value = (e.Row.Index + 1).ToString()
    End Sub

    ''' <summary>
    ''' The checkbox state maps directly to whether SplitContainer1's second panel is shown.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If (CheckBox1.Checked = True) Then
            SplitContainer1.Panel2Collapsed = False
        Else
            SplitContainer1.Panel2Collapsed = True
        End If
    End Sub

    ''' <summary>
    ''' The same show/hide pairing as CheckBox1, for SplitContainer2's second panel.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If (CheckBox2.Checked = True) Then
            SplitContainer2.Panel2Collapsed = False
        Else
            SplitContainer2.Panel2Collapsed = True
        End If
    End Sub

    ''' <summary>
    ''' Sets the title with the product version, aligns SplitContainer1's second panel with
    ''' CheckBox1, formats the empty grid and has Form_C5IO load its text-box names.
    ''' Form1_FormClosed saves those names back, so the pair brackets the window's lifetime.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = $"数据解析工具({Application.ProductVersion})"
        If (CheckBox1.Checked = True) Then
            SplitContainer1.Panel2Collapsed = False
        Else
            SplitContainer1.Panel2Collapsed = True
        End If
        Grid_Format_initial()
        Form_C5IO.Get_C5IO_TextBox_Name()
    End Sub

    Private Sub Form1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Form_C5IO.Save_C5IO_TextBox_Name()
    End Sub

    ''' <summary>
    ''' Shows the selected record in the Content_Info debug window. Grid row r holds Log_Data(r -
    ''' 1), the mapping Grid_ADD_LOG_Data sets up. Selecting the header row gives index -1 and an
    ''' empty spare row gives an index past the list; both throw at the first list access and are
    ''' caught, so nothing new is shown.
    ''' </summary>
    Private Sub Grid1_RowColChange(ByVal Sender As Object, ByVal e As FlexCell.Grid.RowColChangeEventArgs) Handles Grid1.RowColChange
        Console.WriteLine($"Grid1_RowColChange Rows:{Grid1.ActiveCell.IntegerValue}")
        Console.WriteLine($"Grid1_RowColChange Rows:{Grid1.ActiveCell.Row}")

        Try
            Dim list_index As Long = (Grid1.ActiveCell.Row) - 1
            Dim msg As String
            ' data is the payload alone, while original_data below is the whole frame with header
            ' and trailer.
            msg = "Grid1_Row Data:" & BitConverter.ToString(Log_Data(list_index).data).Replace("-", " ") & vbCrLf
            ' The window is cleared before the new lines, so it holds only the selected record.
            PELRETIA_INFO.Debug_Display_Clear(DEBUG_WIN.Content_Info)
            msg = "日志原始数据：" & BitConverter.ToString(Log_Data(list_index).original_data).Replace("-", " ")
            PELRETIA_INFO.Debug_Info_Display_On_Window(DEBUG_WIN.Content_Info, msg, Color.Black)

            msg = $"<序号>：{Log_Data(list_index).sn}" + vbTab
            msg = msg & "<类型>：" & Parsing_Data_Type(Log_Data(list_index).type) + vbTab
            msg = msg & $"<日志长度>：{Log_Data(list_index).len}" + vbTab
            msg = msg & "<时间>：" & String.Format("20{0:00}-{1:00}-{2:00} ", Log_Data(list_index).tick.year, Log_Data(list_index).tick.month, Log_Data(list_index).tick.day) _
            & String.Format("{0:00}:{1:00}:{2:00}.{3:000}", Log_Data(list_index).tick.hour, Log_Data(list_index).tick.minute, Log_Data(list_index).tick.second, Log_Data(list_index).tick.milliscond)

            PELRETIA_INFO.Debug_Info_Display_On_Window(DEBUG_WIN.Content_Info, msg, Color.Black)

            ' The interval is in milliseconds, from the previous record to this one.
            msg = $"<间隔时间>：{Log_Data(list_index).interval_time}" & "ms"
            PELRETIA_INFO.Debug_Info_Display_On_Window(DEBUG_WIN.Content_Info, msg, Color.Black)

            msg = "<记录内容>：" & BitConverter.ToString(Log_Data(list_index).data).Replace("-", " ") & vbCrLf

            PELRETIA_INFO.Debug_Info_Display_On_Window(DEBUG_WIN.Content_Info, msg, Color.Black)

            ' Only Device_COMM records are re-decoded, with the detail parser that adds relay
            ' content. SYS_Record shows the text already stored, and other types add no detail
            ' line.
            If Log_Data(list_index).type = log_type.Device_COMM Then

                ' Passing the type fixed to Device_COMM routes straight to the detail Device_COMM
                ' parser.
                msg = "解析串口数据 内容详细：" & Expatiation_Parsing_Data_Content(log_type.Device_COMM, Log_Data(list_index).data)

                PELRETIA_INFO.Debug_Info_Display_On_Window(DEBUG_WIN.Content_Info, msg, Color.Black)

            ElseIf Log_Data(list_index).type = log_type.SYS_Record Then

                msg = "内容详细：" & Log_Data(list_index).parsing
                PELRETIA_INFO.Debug_Info_Display_On_Window(DEBUG_WIN.Content_Info, msg, Color.Black)
            Else

            End If
            ' Echoes the last message built to the console.
            Console.WriteLine(msg)
        Catch ex As Exception
            Console.WriteLine($"Grid1_RowColChange ERROR")
        End Try


    End Sub

    ''' <summary>
    ''' Clears the log view once it reaches 1,000,000 characters, so the text never grows past that
    ''' size. Clear raises TextChanged again with length 0, which stops there.
    ''' </summary>
    Private Sub RichTextBox1_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox1.TextChanged
        If (RichTextBox1.TextLength >= 1000000) Then
            RichTextBox1.Clear()
        End If
    End Sub
End Class
