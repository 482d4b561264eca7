' Reads a binary log file made of frames, checks each frame, decodes it, and shows the results in
' a grid and a colored text box. Selecting a grid row shows that frame in more detail.
' Button1_Click clears RichTextBox1, DataGridView1 and Log_Data, then passes the file bytes to
' File_Data_Processed. That method finds whole frames and hands each one to
' Parsing_a_piece_of_data, which fills one grid row, appends colored text and adds one Log_Data
' entry. Grid rows and Log_Data entries are added and cleared together, so a row index is also a
' Log_Data index; the interval calculation and the current-cell handler rely on this.
Imports System.IO

Public Class Form1


    ''' <summary>
    ''' Holds the decoded frames in file order, and entry i belongs to grid row i.
    ''' Get_Data_Time_Difference reads the last two entries, so each frame must be added before its
    ''' interval is computed.
    ''' </summary>
    Private Log_Data As New List(Of Parsing_Data_List)

    ''' <summary>
    ''' Builds a three-column sample grid and has no Handles clause. Running it would replace the
    ''' columns that the rest of the form reaches through form_grid1 indices.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs)
        '清空数据
        DataGridView1.Columns.Clear()

        '添加列
        DataGridView1.Columns.Add("C1", "H1")
        DataGridView1.Columns.Add("C2", "H2")
        DataGridView1.Columns.Add("C3", "H3")

        '构建数据
        Dim bytes_array As Byte() = {1, 2, 3}
        '构建行
        Dim ss As New List(Of DataGridViewRow)
        Dim row As New DataGridViewRow
        ss.Add(row)
        ss.Add(New DataGridViewRow)
        ss.Add(New DataGridViewRow)

        '添加数据
        DataGridView1.Rows.Clear()
        DataGridView1.Rows.Add()

        DataGridView1.Rows.Add(4, "123", String.Format("{0}", bytes_array))
        '构建行
        DataGridView1.Rows.AddRange(ss.ToArray())
        '直接设置一行
        DataGridView1.Rows(0).Cells(2).Value = "222"
        DataGridView1.Rows(0).Cells(1).Value = "111"
        DataGridView1.Rows(0).Cells(0).Value = "000"

        row.Cells(0).Value = "0"
        row.Cells(1).Value = "1"
        row.Cells(2).Value = "2"

        DataGridView1.AllowUserToAddRows = False
        DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter '设置头部居中
        DataGridView1.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter '行头居中
        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter '设置列属性

    End Sub

    ''' <summary>
    ''' Cancelling the dialog leaves the current data and view untouched.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Using open As New OpenFileDialog()
            open.Filter = "流程文件(*.dat)|*.dat"
            If open.ShowDialog() = DialogResult.OK Then
                TextBox1.Text = open.FileName
                Console.WriteLine(open.FileName)
                '清空数据
                RichTextBox1.Clear()
                ' Grid rows and Log_Data are cleared together so that row indices keep matching
                ' list indices.
                DataGridView1.Rows.Clear()
                Log_Data.Clear()

                Dim file_bytes As Byte() = My.Computer.FileSystem.ReadAllBytes(TextBox1.Text)
                File_Data_Processed(file_bytes, RichTextBox1)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Scans the file for frames: 0xA5 at offset 0, total frame length at offset 2 that covers the
    ''' 11 header bytes and the tail, 0x5A as the last byte, and a byte sum that passes
    ''' GetSumCheckMod. Returns each accepted frame and adds one grid row per frame.
    ''' </summary>
    Private Function File_Data_Processed(file_data As Byte(), show_form As RichTextBox) As List(Of Byte())
        Dim result_data As New List(Of Byte())
        Dim file_len As UInt32
        ' Scan position in file_data. It moves past a whole frame after a good frame, and by one
        ' byte after any rejection.
        Dim file_conut As UInt32
        ' This is a Byte, so a frame is at most 255 bytes long, header and tail included.
        Dim data_len As Byte
        Dim data_check As Byte

        '总长度
        file_len = file_data.Length
        Console.WriteLine("File Data Len:" & file_len)

        '处理计数
        file_conut = 0

        Dim demo_watch As New Stopwatch
        demo_watch.Restart()

        ' The header check needs the length byte at offset 2 to lie inside the file, at least 12
        ' bytes in the frame, the whole frame inside the file, and 0x5A as its last byte. Example:
        ' 0xA5 at position 100 with length 26 at position 102 copies bytes 100..125, and a good
        ' checksum resumes the scan at 126.
        While file_conut < file_len
            '寻找头
            If file_data(file_conut) = &HA5 AndAlso file_conut + LOG_DATA_FORMAT.Len < file_len Then
                '读到长度
                data_len = file_data(file_conut + LOG_DATA_FORMAT.Len)

                '判断长度是否满足
                '判断结尾数据帧对不对
                If data_len > LOG_DATA_FORMAT.Data AndAlso file_conut + data_len <= file_len AndAlso file_data(file_conut + data_len - 1) = &H5A Then
                    '读到和校验
                    data_check = file_data(file_conut + data_len - 1)

                    ' At this point data_check always holds the 0x5A tail that the condition above
                    ' just required.
                    Console.WriteLine($"Data Len :{data_len:d} Data :{data_check:X}")
                    Dim data_checksum_result As Integer
                    ' VB array bounds are inclusive, so this array holds exactly data_len bytes.
                    Dim data_frame(data_len - 1) As Byte
                    '提取数据
                    Array.Copy(file_data, file_conut, data_frame, 0, data_len)
                    '校验
                    data_checksum_result = GetSumCheckMod(data_frame, data_len)
                    ' Zero means the low byte of the sum over the whole frame, header and tail
                    ' included, is 0xFF.
                    If data_checksum_result = 0 Then
                        Console.WriteLine("Data Check Succ !\r\n")
                        ' This call itself adds the grid row and the Log_Data entry, so frames
                        ' appear in the order they are found.
                        Parsing_a_piece_of_data(data_frame, show_form, DataGridView1)
                        result_data.Add(data_frame)
                        '整体长度后移
                        file_conut += data_len
                        '打印字符串
                        Dim str As String = BitConverter.ToString(data_frame)
                        str = str.Replace("-", " ")
                        Console.WriteLine(str)
                    Else
                        Console.WriteLine("Data Check Fail !\r\n")
                        ' Only one byte is skipped, so a valid frame that starts inside a failed
                        ' one can still be found.
                        file_conut += 1
                    End If
                Else
                    ' Also reached when a 0xA5 byte is only payload data between frames.
                    file_conut += 1
                    Console.WriteLine("Data Len Fail!!! Now Len:" & file_conut)
                End If
            Else
                '寻找头
                file_conut += 1
            End If
        End While
        demo_watch.Stop()
        Console.WriteLine($"time span:{demo_watch.ElapsedMilliseconds}")
        Return result_data
    End Function

    ''' <summary>
    ''' Adds the first datalen bytes and masks after each addition, so the running sum stays in
    ''' 0..255. Returns 255 minus that sum, which is 0 exactly when the low byte of the sum is 0xFF.
    ''' Example: a byte total of 0x2FF returns 0, and 0x2FE returns 1. datalen must not exceed the
    ''' length of dataPacket.
    ''' </summary>
    Public Function GetSumCheckMod(dataPacket As Byte(), datalen As Byte) As Byte

        Dim checkSum As Integer
        Dim result As Byte

        For i As Integer = 0 To datalen - 1 Step 1
            checkSum += dataPacket(i)
            checkSum = checkSum And &HFF
        Next

        result = 255 - checkSum

        Return result

    End Function

    ''' <summary>
    ''' One decoded timestamp. year is the raw 0..31 field, and Get_Data_Time_Difference adds 2000
    ''' only in its own copies. milliscond holds 0..999.
    ''' </summary>
    Public Class LOG_DATE
        Public year As Integer
        Public month As Byte
        Public day As Byte
        Public hour As Byte
        Public minute As Byte
        Public second As Byte
        Public milliscond As Integer
    End Class

    ''' <summary>
    ''' Byte offsets within a frame: Hand=0, SN=1, Len=2, Check=3, Date_H=4, Date_L=5, Type=6,
    ''' Time8B..Time32B=7..10 (lowest byte first), Data=11.
    ''' </summary>
    Public Enum LOG_DATA_FORMAT
        Hand
        SN
        Len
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
    ''' Column positions in DataGridView1, with type at 0 and data_parsing at 7. The grid's columns
    ''' must be in this order for every cell write and read in this form.
    ''' </summary>
    Public Enum form_grid1
        type
        sn
        data_date
        data_time
        data_interval_time
        data_len
        data_content
        data_parsing
    End Enum

    ''' <summary>
    ''' Values of the Type byte at offset 6. Only 5 gets a payload decode and the detail panels.
    ''' </summary>
    Public Enum log_type
        device_change = 4
        global_change = 5
    End Enum

    ''' <summary>
    ''' One decoded frame as kept in Log_Data. len is the frame length minus the 11 header bytes, so
    ''' it still counts the 0x5A tail. data holds len minus 1 payload bytes.
    ''' </summary>
    Public Class Parsing_Data_List
        '原始数据
        Public original_data() As Byte
        '数据类型
        Public type As Byte
        '数据序号
        Public sn As Byte
        '时间戳
        Public tick As New LOG_DATE
        '数据长度
        Public len As Integer
        '数据内容
        Public data() As Byte
        '解析内容
        Public parsing As String

    End Class

    ''' <summary>
    ''' Bit fields of the 16-bit thermostat word at payload bytes 11 and 12, split apart by
    ''' Parsing_Data_Content.
    ''' </summary>
    Public Class Device_Temp
        '开关机
        Public on_off As Byte
        '模式
        Public mode As Byte
        '风速
        Public fan As Byte
        '阀门
        Public valve As Byte
        '设置温度
        Public set_temp As Byte
        '实际温度
        Public indoor_temp As Byte
    End Class

    ''' <summary>
    ''' Decodes one checked frame and shows it in three places: the console, show_form and a new row
    ''' of show_grid. In show_form the header line is blue, the date and time red, the hex payload
    ''' black and the decode gray. The entry is appended to Log_Data before Get_Data_Time_Difference
    ''' computes the interval to the previous frame. file_data must be at least 12 bytes long and
    ''' end with the tail byte.
    ''' </summary>
    Public Sub Parsing_a_piece_of_data(file_data() As Byte, show_form As RichTextBox, show_grid As DataGridView)

        Dim rowData_log As Parsing_Data_List

        Dim parsing_string As String
        Dim data_date As Integer
        Dim data_tick_time As Integer
        Dim data_temp As Integer

        Dim rowIndex As Integer

        Dim parsing_byte As Byte

        Dim data_rev() As Byte

        '添加一行数据
        rowData_log = New Parsing_Data_List
        ' The index returned by Add is overwritten below. With AllowUserToAddRows off, Count minus
        ' 1 is the same new row.
        rowIndex = show_grid.Rows.Add()

        '获取添加数据索引
        rowIndex = show_grid.Rows.Count
        rowIndex -= 1

        '数据赋值
        rowData_log.original_data = file_data
        '序号
        rowData_log.sn = file_data(LOG_DATA_FORMAT.SN)
        '类型
        rowData_log.type = file_data(LOG_DATA_FORMAT.Type)
        ' Example: a 26-byte frame gives len 15, with payload at offsets 11..24 and the tail at
        ' 25.
        rowData_log.len = file_data(LOG_DATA_FORMAT.Len) - LOG_DATA_FORMAT.Data
        '时间处理
        data_date = (file_data(LOG_DATA_FORMAT.Date_L) And &HFF)
        data_temp = file_data(LOG_DATA_FORMAT.Date_H)
        data_date = data_date Or (data_temp << 8)
        '添加数据
        show_grid.Rows(rowIndex).Cells(form_grid1.sn).Value = rowData_log.sn
        show_grid.Rows(rowIndex).Cells(form_grid1.type).Value = Parsing_Data_Type(rowData_log.type)
        show_grid.Rows(rowIndex).Cells(form_grid1.data_len).Value = rowData_log.len
        Try

        Catch ex As Exception

        End Try


        ' The tick is a 32-bit little-endian count of milliseconds, with Time8B as the lowest
        ' byte.
        data_tick_time = file_data(LOG_DATA_FORMAT.Time8B)
        data_temp = file_data(LOG_DATA_FORMAT.Time16B)
        data_tick_time = data_tick_time Or (data_temp << 8)
        data_temp = file_data(LOG_DATA_FORMAT.Time24B)
        data_tick_time = data_tick_time Or (data_temp << 16)
        data_temp = file_data(LOG_DATA_FORMAT.Time32B)
        data_tick_time = data_tick_time Or (data_temp << 24)

        ' The date word is big-endian, with Date_H high. Bits 10..14 hold the year past 2000, bits
        ' 5..9 the month and bits 0..4 the day.
        rowData_log.tick.year = (data_date >> 10) And &H1F
        rowData_log.tick.month = (data_date >> 5) And &H1F
        rowData_log.tick.day = (data_date) And &H1F

        ' Example: tick bytes FC CE 38 00 give 3,723,004 ms. Dividing by 3,600,000 gives hour 1
        ' with 123,004 left, then minute 2 with 3,004 left, then second 3 and 4 ms, shown as
        ' 01:02:03.004.
        rowData_log.tick.hour = data_tick_time \ 3600000
        data_temp = data_tick_time Mod 3600000
        rowData_log.tick.minute = data_temp \ 60000
        data_temp = data_temp Mod 60000
        rowData_log.tick.second = data_temp \ 1000
        rowData_log.tick.milliscond = data_temp Mod 1000

        Console.WriteLine($"Data SN:{rowData_log.sn:d} TYPE:{rowData_log.type:d} Len:{rowData_log.len:d} data_date:{data_date:X} hour_tick:{data_tick_time:X}")
        parsing_string = $"Data SN:{rowData_log.sn,-3} TYPE:{rowData_log.type:d}   Len:{rowData_log.len,-3} data_date:{data_date:X} hour_tick:{data_tick_time:X}" & vbCrLf
        ' The caret moves to the end before SelectionColor is set, so the appended text takes that
        ' color.
        show_form.SelectionStart = show_form.TextLength
        show_form.SelectionColor = Color.Blue
        show_form.AppendText(parsing_string)

        '添加数据
        parsing_string = $"20{rowData_log.tick.year:00}-{rowData_log.tick.month}-{rowData_log.tick.day}"
        ' The two-digit year follows a literal "20", so a year field of 7 is shown as 07 after it.
        show_grid.Rows(rowIndex).Cells(form_grid1.data_date).Value = parsing_string

        ' Milliseconds are padded to three digits, so 5 shows as .005 and 789 shows as .789.
        parsing_string = $"{rowData_log.tick.hour:00}:{rowData_log.tick.minute:00}:{rowData_log.tick.second:00}.{rowData_log.tick.milliscond:000}"
        show_grid.Rows(rowIndex).Cells(form_grid1.data_time).Value = parsing_string


        Console.WriteLine($"20{rowData_log.tick.year:00}-{rowData_log.tick.month}-{rowData_log.tick.day} {rowData_log.tick.hour}:{rowData_log.tick.minute}:{rowData_log.tick.second:00} {rowData_log.tick.milliscond}")
        ' No line break follows this text, so the hex payload appended below continues the same
        ' line.
        parsing_string = $"20{rowData_log.tick.year:00}-{rowData_log.tick.month}-{rowData_log.tick.day} {rowData_log.tick.hour}:{rowData_log.tick.minute}:{rowData_log.tick.second:00} [{rowData_log.tick.milliscond,-4}] :"
        show_form.SelectionStart = show_form.TextLength
        show_form.SelectionColor = Color.Red
        show_form.AppendText(parsing_string)

        ' One less than len drops the 0x5A tail. A 12-byte frame yields an empty payload array.
        parsing_byte = rowData_log.len - 1
        ReDim data_rev(parsing_byte - 1)
        Array.Copy(file_data, LOG_DATA_FORMAT.Data, data_rev, 0, parsing_byte)
        rowData_log.data = data_rev
        '添加数据
        parsing_string = BitConverter.ToString(data_rev)
        parsing_string = parsing_string.Replace("-", " ")
        Console.WriteLine($"parsing_string:{ parsing_string}")
        ' The trailing line break stays in the grid cell, and the current-cell handler relies on
        ' it when printing that cell.
        parsing_string = $"{parsing_string}" & vbCrLf
        show_grid.Rows(rowIndex).Cells(form_grid1.data_content).Value = parsing_string

        show_form.SelectionStart = show_form.TextLength
        show_form.SelectionColor = Color.Black
        show_form.AppendText(parsing_string)
        '分析数据
        rowData_log.parsing = Parsing_Data_Content(rowData_log.type, data_rev)
        Console.WriteLine(rowData_log.parsing)
        show_form.SelectionStart = show_form.TextLength
        show_form.SelectionColor = Color.Gray
        show_form.AppendText(rowData_log.parsing)
        show_grid.Rows(rowIndex).Cells(form_grid1.data_parsing).Value = rowData_log.parsing

        ' This must come before the interval call, which compares the last two entries of
        ' Log_Data.
        Log_Data.Add(rowData_log)
        '计算时间戳
        show_grid.Rows(rowIndex).Cells(form_grid1.data_interval_time).Value = Get_Data_Time_Difference(Log_Data)

    End Sub

    ''' <summary>
    ''' Returns the milliseconds from the second-to-last entry to the last one, or 0 when there are
    ''' fewer than two entries. Whole seconds come from DateDiff, and the millisecond fields are
    ''' then added on. Example: 10:00:59.900 followed by 10:01:00.050 gives 1 s, then 1000 + 50 -
    ''' 900 = 150 ms. A later frame with an earlier time gives a negative value.
    ''' </summary>
    Public Function Get_Data_Time_Difference(data_list As List(Of Parsing_Data_List)) As Long
        Dim list_count As Integer
        Dim data_ms As Long = 0
        Dim date_time_now As New LOG_DATE
        Dim date_time_last As New LOG_DATE

        list_count = data_list.Count
        Console.WriteLine($"now list num:{list_count:00}")
        If list_count >= 2 Then
            '年份
            date_time_now.year = data_list(list_count - 1).tick.year + 2000
            '秒转化到时分秒
            If data_list(list_count - 1).tick.month = 0 Then
                ' A month of 0 would make the DateTime constructor throw, so it is treated as 1.
                ' Days and the previous entry are handled the same way.
                date_time_now.month = data_list(list_count - 1).tick.month + 1
            Else
                date_time_now.month = data_list(list_count - 1).tick.month
            End If

            If data_list(list_count - 1).tick.day = 0 Then
                date_time_now.day = data_list(list_count - 1).tick.day + 1
            Else
                date_time_now.day = data_list(list_count - 1).tick.day
            End If

            date_time_now.hour = data_list(list_count - 1).tick.hour
            date_time_now.minute = data_list(list_count - 1).tick.minute
            date_time_now.second = data_list(list_count - 1).tick.second
            date_time_now.milliscond = data_list(list_count - 1).tick.milliscond

            '年份
            date_time_last.year = data_list(list_count - 2).tick.year + 2000
            '秒转化到时分秒
            If data_list(list_count - 2).tick.month = 0 Then
                date_time_last.month = data_list(list_count - 2).tick.month + 1
            Else
                date_time_last.month = data_list(list_count - 2).tick.month
            End If

            If data_list(list_count - 2).tick.day = 0 Then
                date_time_last.day = data_list(list_count - 2).tick.day + 1
            Else
                date_time_last.day = data_list(list_count - 2).tick.day
            End If

            date_time_last.hour = data_list(list_count - 2).tick.hour
            date_time_last.minute = data_list(list_count - 2).tick.minute
            date_time_last.second = data_list(list_count - 2).tick.second
            date_time_last.milliscond = data_list(list_count - 2).tick.milliscond

            Console.WriteLine($"时间：{date_time_now.year}-{date_time_now.month}-{date_time_now.day} {date_time_now.hour}:{date_time_now.minute}:{date_time_now.second}.{date_time_now.milliscond}")
            Console.WriteLine($"时间：{date_time_last.year}-{date_time_last.month}-{date_time_last.day} {date_time_last.hour}:{date_time_last.minute}:{date_time_last.second}.{date_time_last.milliscond}")

            Dim time1 As DateTime = New DateTime(date_time_now.year, date_time_now.month, date_time_now.day, date_time_now.hour, date_time_now.minute, date_time_now.second)
            Dim time2 As DateTime = New DateTime(date_time_last.year, date_time_last.month, date_time_last.day, date_time_last.hour, date_time_last.minute, date_time_last.second)

            data_ms = DateDiff(DateInterval.Second, time2, time1)

            Console.WriteLine($"时间戳：{data_ms}s")

            data_ms = (data_ms * 1000) + date_time_now.milliscond - date_time_last.milliscond

            Console.WriteLine($"时间戳：{data_ms}ms")

        End If

        Return data_ms
    End Function

    ''' <summary>
    ''' Any Type value other than 4 or 5 gets the error label.
    ''' </summary>
    Public Function Parsing_Data_Type(data_type As Byte) As String
        Dim result As String

        Select Case data_type
            Case log_type.device_change
                result = "设备变化"
            Case log_type.global_change
                result = "全局状态"
            Case Else
                result = "类型错误"
        End Select

        Return result
    End Function

    ''' <summary>
    ''' Type 4 gets only a fixed label, and unknown types get an error label. Type 5 reads payload
    ''' bytes 0..12 and needs at least 13 bytes. Those bytes hold the relay bits (0..2), DO (3), DI
    ''' (4..5), audio state (6), volume (7), audio file index (8..9), power (10) and the thermostat
    ''' word (11..12).
    ''' </summary>
    Public Function Parsing_Data_Content(data_type As Byte, data_content() As Byte) As String
        Dim result As String = "无"
        Dim data_temp As Short
        '中间临时变量
        Dim data_device As New Device_Temp

        Select Case data_type
            Case log_type.device_change
                result = "设备状态"
            Case log_type.global_change
                result = "全局状态" & vbCrLf
                '拼接数据
                ' Multi-byte values are printed high byte first, two hex digits a byte.
                result &= $"继电器状态：{data_content(2):X2}{data_content(1):X2}{data_content(0):X2}"
                result &= $" DO状态：{data_content(3):X}"
                result &= $" DI状态：{data_content(5):X2}{data_content(4):X2}" & vbCrLf


                ' Audio states 0 and 1 get labels, and any other value is printed in hex.
                If data_content(6) = 0 Then
                    result &= "音频播放中"
                ElseIf data_content(6) = 1 Then
                    result &= "音频暂停"
                Else
                    result &= $"音频状态：{data_content(6):X} "
                End If

                result &= $" 音频文件序号：{data_content(9):X2}{data_content(8):X2} "
                result &= $" 音量：{data_content(7):X}" & vbCrLf

                '电源
                If data_content(10) = 0 Then
                    ' 0 means a card is inserted. Any nonzero byte is shown as no card.
                    result &= "插卡取电" & vbCrLf
                Else
                    result &= "未插卡" & vbCrLf
                End If

                '温控器
                result &= "温控器状态："

                ' The word is little-endian, with byte 12 as the high byte.
                data_temp = data_content(12)
                data_temp <<= 8
                data_temp += data_content(11)

                ' Bits 0..4 hold the indoor temperature, 5..9 the set temperature, 10 the valve,
                ' 11..12 the fan, 13..14 the mode and 15 on/off. Example: bytes 59 A7 give 0xA759,
                ' which reads as on, cooling, auto fan, valve open, set 26 and indoor 25. When bit
                ' 15 is set the Short is negative, but each mask keeps only its own field's bits.
                data_device.indoor_temp = (data_temp And 31)
                data_device.set_temp = ((data_temp >> 5) And 31)
                data_device.valve = ((data_temp >> 10) And 1)
                data_device.fan = ((data_temp >> 11) And 3)
                data_device.mode = ((data_temp >> 13) And 3)
                data_device.on_off = ((data_temp >> 15) And 1)
                '开机
                Select Case data_device.on_off
                    Case 1
                        result &= "开机 "
                    Case 0
                        result &= "关机 "
                End Select
                '模式
                Select Case data_device.mode
                    ' Mode 0 matches no case and adds no text.
                    Case 1
                        result &= "制冷 "
                    Case 2
                        result &= "制热 "
                    Case 3
                        result &= "送风 "
                End Select
                '风速
                Select Case data_device.fan
                    Case 0
                        result &= "自动 "
                    Case 1
                        result &= "高速 "
                    Case 2
                        result &= "中速 "
                    Case 3
                        result &= "低速 "
                End Select
                '阀门
                Select Case data_device.valve
                    Case 1
                        result &= "阀开 "
                    Case 0
                        result &= "阀关 "
                End Select

                ' PadRight gives single-digit temperatures a trailing space so the lines stay
                ' aligned.
                result &= $" 设置温度：{data_device.set_temp.ToString.PadRight(2, " "c)} 室内温度：{data_device.indoor_temp.ToString.PadRight(2, " "c)} " + vbCrLf

            Case Else
                result = " 数据类型错误"
        End Select

        Return result

    End Function

    ''' <summary>
    ''' Stops the user from adding grid rows, which keeps Rows.Count equal to the number of decoded
    ''' frames. Then calls Form_C5IO.Get_C5IO_TextBox_Name; Form1_FormClosed calls
    ''' Save_C5IO_TextBox_Name on the same form.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '清空数据
        DataGridView1.Rows.Clear()
        '不允许添加行
        DataGridView1.AllowUserToAddRows = False
        '行，列居中
        DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter '设置头部居中
        DataGridView1.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter '行头居中
        '自适应行高
        DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        '行头自适应宽度
        DataGridView1.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders

        '加载C5IO参数
        Form_C5IO.Get_C5IO_TextBox_Name()
    End Sub

    ''' <summary>
    ''' Prints the selected row to RichTextBox2, first from its grid cells and then from the
    ''' matching Log_Data entry. It then moves the panels of Form_C5IO, Form_C5Music and
    ''' Form_DevTemp into new tab pages. For a type 5 frame it also passes the decoded fields to the
    ''' C5IO and C5Music forms. The nested checks skip rows whose type, sn, length, content or
    ''' decode cell is still empty.
    ''' </summary>
    Private Sub DataGridView1_CurrentCellChanged(sender As Object, e As EventArgs) Handles DataGridView1.CurrentCellChanged
        If DataGridView1.CurrentCell Is Nothing = False Then
            Dim parsing_string As String

            RichTextBox2.Clear()
            Dim data_addr As Integer

            ' The grid row index is also used as the Log_Data index.
            data_addr = Me.DataGridView1.CurrentCell.RowIndex

            If DataGridView1.Rows(data_addr).Cells(form_grid1.type).Value Is Nothing = False Then
                If DataGridView1.Rows(data_addr).Cells(form_grid1.sn).Value Is Nothing = False Then
                    If DataGridView1.Rows(data_addr).Cells(form_grid1.data_len).Value Is Nothing = False Then
                        If DataGridView1.Rows(data_addr).Cells(form_grid1.data_content).Value Is Nothing = False Then
                            If DataGridView1.Rows(data_addr).Cells(form_grid1.data_parsing).Value Is Nothing = False Then
                                parsing_string = $"当前行：{Me.DataGridView1.CurrentCell.RowIndex}"
                                RichTextBox2.AppendText(parsing_string + vbCrLf)
                                parsing_string = "数据类型：" & DataGridView1.Rows(data_addr).Cells(form_grid1.type).Value
                                RichTextBox2.AppendText(parsing_string + vbCrLf)

                                parsing_string = "数据序号：" & DataGridView1.Rows(data_addr).Cells(form_grid1.sn).Value
                                RichTextBox2.AppendText(parsing_string + vbCrLf)

                                parsing_string = "数据长度：" & DataGridView1.Rows(data_addr).Cells(form_grid1.data_len).Value
                                RichTextBox2.AppendText(parsing_string + vbCrLf)

                                parsing_string = "数据内容：" & DataGridView1.Rows(data_addr).Cells(form_grid1.data_content).Value
                                ' No line break is added here because the content cell already
                                ' ends with one.
                                RichTextBox2.AppendText(parsing_string)

                                parsing_string = "解析数据：" & DataGridView1.Rows(data_addr).Cells(form_grid1.data_parsing).Value
                                RichTextBox2.AppendText(parsing_string + vbCrLf)

                                parsing_string = "数据类型：" & Parsing_Data_Type(Log_Data(data_addr).type)
                                RichTextBox2.AppendText(parsing_string + vbCrLf)

                                parsing_string = "数据序号：" & Log_Data(data_addr).sn
                                RichTextBox2.AppendText(parsing_string + vbCrLf)

                                parsing_string = "数据长度：" & Log_Data(data_addr).len
                                RichTextBox2.AppendText(parsing_string + vbCrLf)

                                parsing_string = "数据内容：" & BitConverter.ToString(Log_Data(data_addr).data).Replace("-", " ")
                                RichTextBox2.AppendText(parsing_string + vbCrLf)

                                parsing_string = "解析数据：" & Log_Data(data_addr).parsing
                                RichTextBox2.AppendText(parsing_string + vbCrLf)
                                '添加不同的组件
                                Dim old_pages As TabPage() = TabControl1.TabPages.Cast(Of TabPage).ToArray()
                                TabControl1.TabPages.Clear()
                                Dim myTabPage As TabPage = New TabPage("C5IO")
                                Dim myTabPage1 As TabPage = New TabPage("C5Music")
                                Dim myTabPage2 As TabPage = New TabPage("温控器")

                                myTabPage.Controls.Add(Form_C5IO.Panel1)
                                Form_C5IO.Panel1.Dock = DockStyle.Fill
                                TabControl1.TabPages.Add(myTabPage)

                                myTabPage1.Controls.Add(Form_C5Music.Panel1)
                                Form_C5Music.Panel1.Dock = DockStyle.Fill
                                TabControl1.TabPages.Add(myTabPage1)

                                myTabPage2.Controls.Add(Form_DevTemp.Panel1)
                                Form_DevTemp.Panel1.Dock = DockStyle.Fill
                                TabControl1.TabPages.Add(myTabPage2)
                                ' The panels have moved to the new pages, so the old ones are empty.
                                For Each old_page As TabPage In old_pages
                                    old_page.Dispose()
                                Next

                                ' Only a global state carries the relay, DO, DI and audio bytes.
                                If Log_Data(data_addr).type <> log_type.global_change Then Exit Sub
                                Dim data_s As Integer
                                Dim data_s1 As Integer
                                Dim data_t As Integer

                                ' Builds a 24-bit relay value from payload bytes 0..2 with byte 2
                                ' highest, matching the order Parsing_Data_Content prints. DO
                                ' comes from byte 3, and DI from bytes 4..5 with byte 5 high.
                                data_s = Log_Data(data_addr).data(2)
                                data_s <<= 8
                                data_s = data_s Or Log_Data(data_addr).data(1)
                                data_s <<= 8
                                data_s = data_s Or Log_Data(data_addr).data(0)

                                data_s1 = Log_Data(data_addr).data(3)

                                data_t = Log_Data(data_addr).data(5)
                                data_t <<= 8
                                data_t = data_t Or Log_Data(data_addr).data(4)
                                Form_C5IO.Set_C5IO_Show_Status(data_s, data_s1, data_t)
                                '解析C5Music
                                data_s1 = Log_Data(data_addr).data(9)
                                data_s1 <<= 8
                                data_s1 = data_s1 Or Log_Data(data_addr).data(8)

                                data_s = Log_Data(data_addr).data(6)


                                data_t = Log_Data(data_addr).data(7)
                                Form_C5Music.Set_C5Music_Show_status(data_s1, data_s, data_t)
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub DataGridView1_RowStateChanged(sender As Object, e As DataGridViewRowStateChangedEventArgs) Handles DataGridView1.RowStateChanged
        ' The header shows the 1-based row number, so row index 0 shows 1.
        e.Row.HeaderCell.Value = (e.Row.Index + 1).ToString()
    End Sub

    ''' <summary>
    ''' Checked shows the second panel and unchecked collapses it. CheckBox2 does the same for
    ''' SplitContainer2.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            SplitContainer1.Panel2Collapsed = False
        Else
            SplitContainer1.Panel2Collapsed = True
        End If
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            SplitContainer2.Panel2Collapsed = False
        Else
            SplitContainer2.Panel2Collapsed = True
        End If
    End Sub

    Private Sub Form1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        'C5IO
        Form_C5IO.Save_C5IO_TextBox_Name()
    End Sub
End Class
