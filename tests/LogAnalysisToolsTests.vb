Imports System.Reflection
Imports LA = Log_Analysis_Tools

''' <summary>
''' Exercises the LogAnalysisTools form, its record scanner and its parsers on byte streams built by
''' Dat; tests that need a shown window run inside Ui.Run, while the parser tests call methods on a
''' form that is never shown.
''' </summary>
Public Class LogAnalysisToolsTests
    ''' <summary>
    ''' A 17-byte C5IO reply. Byte 7 stays 0, which decodes as 查询成功. Byte 13 is the DO level, 5, so
    ''' DO_1 and DO_3 are open. Bytes 14 to 16 are the relay level read low byte first, here
    ''' 0x80005, so RELAY_1, RELAY_3 and RELAY_20 are open. IoReply sets the check byte after these
    ''' writes, so the frame passes the sum check.
    ''' </summary>
    Private Shared ReadOnly Frame As Byte() = Dat.IoReply(17, Sub(f)
                                                                 f(13) = &H5
                                                                 f(14) = &H5
                                                                 f(16) = &H8
                                                             End Sub)

    ''' <summary>
    ''' One record of each type, with junk, a false header, a bad sum and a wrong trailer between.
    ''' </summary>
    Private Shared ReadOnly SevenTypes As Byte() = Dat.Join(
        New Byte() {0, &H11, &HA5, &H22},
        Dat.Record(1, 1, {1, 0}),
        Dat.Record(2, 2, {1, 1}, 45297000),
        Dat.Record(3, 3, New Byte() {1, 3, &H80, &H25, 0, 0}.Concat(Frame).ToArray(), 45298000),
        Dat.Record(4, 4, {&HF1, 5, 1}, 45299000),
        Dat.Record(9, 4, {&HF1, 5, 1}).Select(Function(b, i) If(i = 4, CByte(b Xor 1), b)).ToArray(),
        Dat.Record(10, 4, {&HF1, 5, 1}).Select(Function(b, i) If(i = 15, CByte(&H5B), b)).ToArray(),
        Dat.Record(5, 5, {1, 2, 3, 4}, 45300000),
        Dat.Record(6, 6, {2, 1, 192, 168, 1, 10, &H90, &H1F, &HAA, &HBB}, 45301000),
        Dat.Record(7, 7, New Byte() {1}.Concat(Text.Encoding.ASCII.GetBytes("hello")).ToArray(), 45302000),
        New Byte() {&HA5, 0, &H28})

    ''' <summary>
    ''' Returns the project's default Form1 instance, which the start-up test shows is the form
    ''' Application.Run opens. It is shown and pumped before any file is opened into it.
    ''' </summary>
    Private Shared Function MainForm() As LA.Form1
        Dim f As LA.Form1 = LA.My.MyProject.Forms.Form1
        f.Show()
        Ui.Pump()
        Return f
    End Function

    ''' <summary>
    ''' Rows counts the header row, so rows 1 to Rows - 1 are every data row, including blank rows
    ''' the form keeps past the last record.
    ''' </summary>
    Private Shared Function Column(ByVal f As LA.Form1, ByVal col As Integer) As String()
        Return Enumerable.Range(1, f.Grid1.Rows - 1).Select(Function(r) f.Grid1.Cell(r, col).Text).ToArray()
    End Function

    ''' <summary>
    ''' Reaches the private scanner File_Data_Processed by reflection, with RichTextBox1 as its log
    ''' box, and returns the raw records it accepted; the form is disposed on return.
    ''' </summary>
    Private Shared Function Scan(ByVal bytes As Byte()) As List(Of Byte())
        Using f As New LA.Form1
            Dim m As MethodInfo = GetType(LA.Form1).GetMethod("File_Data_Processed", BindingFlags.NonPublic Or BindingFlags.Instance)
            Return CType(m.Invoke(f, New Object() {bytes, f.RichTextBox1}), List(Of Byte()))
        End Using
    End Function

    ''' <summary>
    ''' Lists the records as File_Data_Parsing_To_List does after a scan, in a new window.
    ''' </summary>
    Private Shared Function Listed(ParamArray records As Byte()()) As LA.Form1
        ' A new Form1, not the default instance, so the listing is independent of the form
        ' MainForm returns.
        Dim f As New LA.Form1
        f.Show()
        Ui.Pump()
        f.File_Data_Parsing_To_List(records.ToList())
        Return f
    End Function

    <Fact>
    Public Sub Start_OpensTheWindowWithItsGridFormatted()
        Ui.Run(Sub()
                   ' Results go into locals because the callback runs inside Application.Run,
                   ' which returns only after the callback closes the main form; the asserts run
                   ' after that.
                   Dim is_default As Boolean
                   Dim title As String = Nothing
                   Dim heads As String = Nothing
                   Dim numbers As String = Nothing
                   Ui.Later(Sub()
                                             Dim seen As LA.Form1 = LA.My.MyProject.Forms.Form1
                                             ' The first open form must be the default Form1
                                             ' instance, and it must be visible.
                                             is_default = Application.OpenForms(0) Is seen AndAlso seen.Visible
                                             title = seen.Text
                                             heads = String.Join(" ", Enumerable.Range(1, 7).Select(Function(c) seen.Grid1.Cell(0, c).Text))
                                             ' Column 0 holds the row-number header cells; the
                                             ' empty window already has five numbered data rows.
                                             numbers = String.Join(" ", Enumerable.Range(1, seen.Grid1.Rows - 1).Select(Function(r) seen.Grid1.Cell(r, 0).Text))
                                             seen.Close()
                                         End Sub)
                   LA.My.MyProject.Application.Run(New String() {})
                   Assert.True(is_default)
                   Assert.Equal($"数据解析工具({Application.ProductVersion})", title)
                   Assert.Equal("类型 序号 日期 时间 间隔时间(ms) 数据长度 数据内容", heads)
                   Assert.Equal("1 2 3 4 5", numbers)
               End Sub)
    End Sub

    <Fact>
    Public Sub ParseFile_ListsEachVerifiedRecord_AndASecondFileReplacesTheFirst()
        Ui.Run(Sub()
                   Dim f As LA.Form1 = MainForm()
                   Ui.OpenWith(f.Button1, Dat.WriteDat(SevenTypes))
                   ' Of the stream, only the seven good records are kept. No row comes from the
                   ' leading junk with its false A5 header, from serial 9 whose check byte is
                   ' flipped, from serial 10 whose trailer at index 15 of 16 became 5B, or from
                   ' the cut-off three-byte tail.
                   Assert.Equal("7", f.tb_DataLen.Text)
                   Assert.Equal({"Launcher信息", "RCU运行信息", "设备通讯", "设备通讯状态", "全局状态", "网络通讯", "逻辑处理"}, Column(f, 1))
                   Assert.Equal({"1", "2", "3", "4", "5", "6", "7"}, Column(f, 2))
                   ' The date word (24 << 10) Or (5 << 5) Or 17 reads 2024-05-17. The time
                   ' 45296789 ms is 43200000 + 2040000 + 56000 + 789, which is 12:34:56.789. The
                   ' first record's interval is 0.
                   Assert.Equal("2024-05-17 12:34:56.789 0 3", String.Join(" ", Enumerable.Range(3, 4).Select(Function(c) f.Grid1.Cell(1, c).Text)))
                   ' 45297000 - 45296789 = 211 ms between the first two records.
                   Assert.Equal("211", f.Grid1.Cell(2, 5).Text)
                   Dim parsed As String() = Column(f, 7)
                   Assert.Equal("校验APP:相同", parsed(0))
                   Assert.Equal("网线已插入", parsed(1))
                   Assert.StartsWith("Port_3 Baud:9600 轮询变化:00 00 F1", parsed(2))
                   ' Payload F1 05 01 names device F1 as C5IO at address 5 with status 1, worded
                   ' 在线; status 2 is worded 离线 further down.
                   Assert.Equal("C5IO设备 地址:5 在线" & vbCrLf, parsed(3))
                   Assert.Equal("所有设备状态定期保存数据解析01 02 03 04", parsed(4))
                   ' Port bytes 90 1F are read low first: 0x1F90 is 8080.
                   Assert.Equal("网络接收数据 SocketId1  IP:192.168.1.10Port:8080AA BB", parsed(5))
                   Assert.Equal("调试日志 : hello", parsed(6))

                   Ui.OpenWith(f.Button1, Dat.WriteDat(Dat.Join(Dat.Record(21, 1, {5, 1}, 1000), Dat.Record(22, 2, {6, 2}, 3000))))
                   Assert.Equal("2", f.tb_DataLen.Text)
                   ' A second file replaces the first rather than appending: two rows are filled
                   ' and the other three of the five data rows are blank.
                   Assert.Equal({"21", "22", "", "", ""}, Column(f, 2))
                   ' The interval restarts at 0 for the new file's first record, then 3000 - 1000
                   ' = 2000.
                   Assert.Equal({"0", "2000", "", "", ""}, Column(f, 5))
               End Sub)
    End Sub

    <Fact>
    Public Sub ClickingARow_ShowsTheRecordInDetail_WithTheIoReplyDecoded()
        Ui.Run(Sub()
                   Dim f As LA.Form1 = MainForm()
                   Ui.OpenWith(f.Button1, Dat.WriteDat(SevenTypes))
                   ' Grid1's only child is its DataGridView. Assigning that view's current cell
                   ' raises RowColChange, as a user's move would, which fills RichTextBox2. View
                   ' row 2 is grid row 3, the serial-3 record.
                   Dim view As DataGridView = CType(f.Grid1.Controls(0), DataGridView)
                   view.CurrentCell = view.Rows(2).Cells(3)
                   Dim detail As String = f.RichTextBox2.Text
                   ' 0x24 is 36 bytes: 12 bytes of header and time, the 6-byte port and baud part,
                   ' the 17-byte Frame and the trailer.
                   Assert.StartsWith("日志原始数据：A5 03 24 00", detail)
                   ' 45298000 ms is 12:34:58.000, which is 1000 ms after the serial-2 record.
                   Assert.Contains("<序号>：3" & vbTab & "<类型>：设备通讯" & vbTab & "<日志长度>：24" & vbTab & "<时间>：2024-05-17 12:34:58.000", detail)
                   Assert.Contains("<间隔时间>：1000ms", detail)
                   ' The hex dump of the payload runs on into Frame's first bytes, 00 00 F1.
                   Assert.Contains("<记录内容>：01 03 80 25 00 00 00 00 F1", detail)
                   Assert.Contains("C5IO回复数据解析 查询成功", detail)
                   Assert.Contains("DO_1  打开" & vbCrLf & "DO_2  关闭" & vbCrLf & "DO_3  打开", detail)
                   Assert.Contains("RELAY_1  打开" & vbCrLf & "RELAY_2  关闭" & vbCrLf & "RELAY_3  打开", detail)
                   Assert.Contains("RELAY_20  打开", detail)
               End Sub)
    End Sub

    <Fact>
    Public Sub Checkboxes_ShowAndHideThePanes_AndTheFileLogFillsItsPane()
        Ui.Run(Sub()
                   Dim f As LA.Form1 = MainForm()
                   ' Panel2 of SplitContainer1, the file-log pane, starts collapsed and follows
                   ' CheckBox1; CheckBox2 collapses SplitContainer2's Panel2 when it is cleared.
                   Assert.True(f.SplitContainer1.Panel2Collapsed)
                   f.CheckBox1.Checked = True
                   Assert.False(f.SplitContainer1.Panel2Collapsed)
                   Ui.OpenWith(f.Button1, Dat.WriteDat(SevenTypes))
                   Assert.Contains("List Count:6 Rows:8", f.RichTextBox1.Text)
                   Assert.Contains("调试日志 : hello", f.RichTextBox1.Text)
                   f.CheckBox2.Checked = False
                   Assert.True(f.SplitContainer2.Panel2Collapsed)
                   f.CheckBox2.Checked = True
                   Assert.False(f.SplitContainer2.Panel2Collapsed)
                   f.CheckBox1.Checked = False
                   Assert.True(f.SplitContainer1.Panel2Collapsed)
               End Sub)
    End Sub

    <Fact>
    Public Sub ChannelNames_AreLoadedAtStart_AndWrittenBackAtExit()
        Ui.Run(Sub()
                   ' A fresh GUID means the loaded name can only have come from the saved setting.
                   Dim saved As String = Guid.NewGuid().ToString()
                   LA.My.MySettings.Default.Relay_Name1 = saved
                   LA.My.MySettings.Default.Save()
                   ' Setting the default instance to Nothing discards it, so the access inside Run
                   ' builds a new Form_C5IO.
                   LA.My.MyProject.Forms.Form_C5IO = Nothing
                   Dim loaded As String = Nothing
                   Ui.Later(Sub()
                                              loaded = LA.My.MyProject.Forms.Form_C5IO.TextBox_Relay1.Text
                                              ' A DO name is edited before the main form closes;
                                              ' Reload below rereads the stored settings, so the
                                              ' value must have been saved at exit.
                                              LA.My.MyProject.Forms.Form_C5IO.TextBox_DO2.Text = "新风 " & saved
                                              LA.My.MyProject.Forms.Form1.Close()
                                          End Sub)
                   LA.My.MyProject.Application.Run(New String() {})
                   Assert.Equal(saved, loaded)
                   LA.My.MySettings.Default.Reload()
                   Assert.Equal("新风 " & saved, LA.My.MySettings.Default.DO_Name2)
               End Sub)
    End Sub

    <Fact>
    Public Sub SumCheck_IsZeroOnlyWhenTheFirstBytesSumToFF()
        Dim f As New LA.Form1
        ' F0 + 0F = FF gives 0, and the third byte, 33, lies past the count 2 and is not summed.
        Assert.Equal(0, f.GetSumCheckMod({&HF0, &HF, &H33}, 2))
        ' F0 + 0E = FE gives 1.
        Assert.Equal(1, f.GetSumCheckMod({&HF0, &HE}, 2))
        Dim long_sum As Byte() = Enumerable.Repeat(CByte(1), 300).ToArray()
        ' 299 ones plus (0xFF - 299) And 0xFF, which is 0xD4 or 212, sum to 511 = 0x1FF. That
        ' leaves FF modulo 256, so the result is 0 again.
        long_sum(299) = CByte((&HFF - 299) And &HFF)
        Assert.Equal(0, f.GetSumCheckMod(long_sum, 300))
    End Sub

    <Fact>
    Public Sub Scanner_SkipsJunkAndBadPackets_AndKeepsLengthsUnder512()
        ' A 300-byte payload makes a 313-byte record (12 + 300 + 1), so the high length byte is
        ' needed.
        Dim long_record As Byte() = Dat.Record(8, 7, Enumerable.Repeat(CByte(&H10), 300).ToArray())
        ' A 499-byte payload makes a record of exactly 512 bytes, which is not found; the serial-1
        ' record after it still is.
        Dim too_long As Byte() = Dat.Record(9, 7, Enumerable.Repeat(CByte(0), 499).ToArray())
        Dim found As List(Of Byte()) = Scan(Dat.Join(SevenTypes, long_record, too_long, Dat.Record(1, 1, {1, 0})))
        ' Serials 9 and 10, with the bad sum and the bad trailer, and the 512-byte record are all
        ' absent.
        Assert.Equal({1, 2, 3, 4, 5, 6, 7, 8, 1}, found.Select(Function(p) CInt(p(1))))
        Assert.Equal(313, found(7).Length)
        Assert.Equal(512, too_long.Length)
        ' The first 14 of the 15 bytes of a record, with the trailer cut off, give an empty list.
        Assert.Empty(Scan(Dat.Record(1, 1, {1, 0}).Take(14).ToArray()))
    End Sub

    <Fact>
    Public Sub Dates_AndTimes_AreDecoded_WithOneWrapPast24Hours_IntoTheNextMonth()
        Ui.Run(Sub()
                   Dim f As LA.Form1 = Listed(Dat.Record(1, 1, {1, 0}, 45296789), Dat.Record(2, 1, {1, 0}, 86400000 + 1005), Dat.Record(3, 1, {1, 0}, 86400000 + 2005, 31))
                   ' Milliseconds past 86400000 roll once into the next day: 17 May becomes 18
                   ' May, and day 31 plus one day becomes 1 June.
                   Assert.Equal({"2024-05-17", "2024-05-18", "2024-06-01"}, Column(f, 3).Take(3))
                   Assert.Equal({"12:34:56.789", "00:00:01.005", "00:00:02.005"}, Column(f, 4).Take(3))
                   ' From 18 May 00:00:01.005 to 1 June 00:00:02.005 is 14 days (1209600000 ms)
                   ' plus 1000 ms.
                   Assert.Equal("1209601000", Column(f, 5)(2))
               End Sub)
    End Sub

    <Fact>
    Public Sub Intervals_CrossMidnight_GoNegativeWhenTheClockIsSetBack_AndTakeDayZeroAsOne()
        Ui.Run(Sub()
                   Dim f As LA.Form1 = Listed(Dat.Record(1, 1, {1, 0}, 86399500, 17), Dat.Record(2, 1, {1, 0}, 200, 18),
                                              Dat.Record(3, 1, {1, 0}, 100, 18), Dat.Record(4, 1, {1, 0}, 100, 0), Dat.Record(5, 1, {1, 0}, 100, 1))
                   ' 86399500 on day 17 to 200 on day 18 is 500 + 200 = 700 ms, and 200 to 100 on
                   ' the same day is -100. Day 0 is taken as day 1, so 18 May to 1 May at the same
                   ' time is -17 days, -1468800000 ms. Day 1 at 100 ms then gives 0.
                   Assert.Equal({"0", "700", "-100", "-1468800000", "0"}, Column(f, 5))
               End Sub)
    End Sub

    <Fact>
    Public Sub Launcher_Records()
        Dim f As New LA.Form1
        Assert.Equal("校验APP:Flash APP数据校验错误", f.Parsing_Data_Content(1, {1, 4}))
        Assert.Equal("校验APP:数据错误", f.Parsing_Data_Content(1, {1, 10}))
        Assert.Equal("同步APP失败", f.Parsing_Data_Content(1, {2, 1}))
        ' An unnamed state byte is printed in hex after the message, as 07 here and 04 for the
        ' reset source.
        Assert.Equal("同步APP未知状态：07", f.Parsing_Data_Content(1, {2, 7}))
        Assert.Equal("写Flash", f.Parsing_Data_Content(1, {3, 0}))
        Assert.Equal("恢复出厂设置-读取出厂APP失败", f.Parsing_Data_Content(1, {4, 2}))
        Assert.Equal("看门狗超时复位", f.Parsing_Data_Content(1, {5, 2}))
        Assert.Equal("复位源位置：04", f.Parsing_Data_Content(1, {5, 4}))
        Assert.Equal("RCU按键状态:长按松开", f.Parsing_Data_Content(1, {6, 3}))
        ' Subtype 9 under type 1 and a record of type 8 give the same text, leading space
        ' included.
        Assert.Equal(" 数据类型错误", f.Parsing_Data_Content(1, {9, 0}))
        Assert.Equal(" 数据类型错误", f.Parsing_Data_Content(8, {1, 0}))
    End Sub

    <Fact>
    Public Sub Rcu_Records()
        Dim f As New LA.Form1
        Assert.Equal("网线已拔出", f.Parsing_Data_Content(2, {1, 0}))
        Assert.Equal("SRAM设备类型：6 地址：9 链表信息读取错误", f.Parsing_Data_Content(2, {2, 6, 9}))
        Assert.Equal("网络升级 MD5校验错误", f.Parsing_Data_Content(2, {3, 2, 4}))
        ' Each payload byte equals its index, so the MQTT server IP, taken from bytes 19 to 22,
        ' reads 19.20.21.22.
        Dim net As Byte() = Enumerable.Range(0, 23).Select(Function(i) CByte(i)).ToArray()
        net(0) = 4
        Assert.Contains("MQTT服务器IP : 19.20.21.22", f.Parsing_Data_Content(2, net))
        ' With one byte fewer, 22 in all, the same subtype 4 gives only the error text.
        Assert.Equal("数据异常----", f.Parsing_Data_Content(2, net.Take(22).ToArray()))
        Assert.Equal("MQTT参数 --- 还没解析", f.Parsing_Data_Content(2, {5}))
        Assert.Equal("云端服务器通信正常", f.Parsing_Data_Content(2, {6, 2}))
        Dim defaults As Byte() = New Byte(19) {}
        defaults(0) = 7
        defaults(17) = 1
        defaults(18) = 2
        Assert.EndsWith("该参数是PC工具设置下发的" & vbCrLf & "DHCP功能已关闭" & vbCrLf & "使用云端服务器" & vbCrLf, f.Parsing_Data_Content(2, defaults))
        Assert.Equal("RCU按键状态:点按", f.Parsing_Data_Content(2, {8, 1}))
        Assert.Equal("系统运行信息 类型错误9", f.Parsing_Data_Content(2, {9}))
    End Sub

    <Fact>
    Public Sub DeviceComm_Records()
        Dim f As New LA.Form1
        ' A device-traffic record holding only port and baud, with no data after them, yields
        ' Nothing rather than text.
        Assert.Null(f.Parsing_Data_Content(3, {1, 3, &H80, &H25, 0, 0}))
        ' Baud bytes 00 C2 01 00, read low first, are 0x1C200 = 115200; subtype 2 words the data
        ' as sent and subtype 3 as a reply.
        Assert.Equal("Port_1 Baud:115200 控制下发:AA" & vbCrLf, f.Parsing_Data_Content(3, {2, 1, 0, &HC2, 1, 0, &HAA}))
        Assert.Equal("Port_1 Baud:115200 控制回复:AA" & vbCrLf, f.Parsing_Data_Content(3, {3, 1, 0, &HC2, 1, 0, &HAA}))
        ' For subtype 4 with device F1, bytes 3 to 6 give baud 9600. Cause byte 1 reports byte 8
        ' as consecutive failures; cause 2 reports that count plus a packet total from bytes 9 and
        ' 10 (50).
        Assert.Equal("C5IO设备 地址:2 切换波特率:9600" & vbCrLf & " 连续通讯失败3次" & vbCrLf, f.Parsing_Data_Content(3, {4, &HF1, 2, &H80, &H25, 0, 0, 1, 3, 0, 0}))
        Assert.EndsWith(" 通讯百分比达到上限 失败次数:3,记录总包数:50" & vbCrLf, f.Parsing_Data_Content(3, {4, &HF1, 2, &H80, &H25, 0, 0, 2, 3, 50, 0}))
        Assert.Equal("RS485 开关 地址:2 切换波特率:9600" & vbCrLf, f.Parsing_Data_Content(3, {4, 6, 2, &H80, &H25, 0, 0}))
        Assert.Equal("类型错误:09 01 00 00 00 00 AA", f.Parsing_Data_Content(3, {9, 1, 0, 0, 0, 0, &HAA}))
        ' This differs from the serial-3 record in SevenTypes only in its port byte, 1 instead of
        ' 3, and its detailed text then carries no RELAY lines.
        Dim on_port_1 As Byte() = New Byte() {1, 1, &H80, &H25, 0, 0}.Concat(Frame).ToArray()
        Assert.EndsWith(vbCrLf, f.Expatiation_Parsing_Data_Content(3, on_port_1))
        Assert.DoesNotContain("RELAY", f.Expatiation_Parsing_Data_Content(3, on_port_1))
    End Sub

    <Fact>
    Public Sub Online_Global_Network_AndLogic_Records()
        Dim f As New LA.Form1
        Assert.Equal("C12调光设备 地址:3 离线" & vbCrLf, f.Parsing_Data_Content(4, {18, 3, 2}))
        ' A device code with no name is printed in decimal, with address and status.
        Assert.Equal("未知设备:99 地址:3 状态错误:7" & vbCrLf, f.Parsing_Data_Content(4, {99, 3, 7}))
        ' Type 5 with no payload leaves only the heading; in the grid test the payload bytes
        ' follow it in hex.
        Assert.Equal("所有设备状态定期保存数据解析", f.Parsing_Data_Content(5, {}))
        ' 5B 07 read low first is port 1883.
        Assert.Equal("网络发送数据 SocketId2  IP:10.0.0.1Port:1883CC", f.Parsing_Data_Content(6, {1, 2, 10, 0, 0, 1, &H5B, 7, &HCC}))
        ' Subtype 2 with only two bytes after it falls back to an error text with those bytes in
        ' hex.
        Assert.Equal("网络数据解析错误：02 0A", f.Parsing_Data_Content(6, {2, 2, 10}))
        Assert.Equal("网络处理信息记录类型错误", f.Parsing_Data_Content(6, {3}))
        Assert.Equal("事件处理记录信息解析 : 02 41", f.Parsing_Data_Content(7, {2, &H41}))
    End Sub

    ''' <summary>
    ''' Resets text before parsing, so it holds only this reply's text; the returned byte is the
    ''' parser's status, 0 when the reply parses.
    ''' </summary>
    Private Shared Function Relay(ByVal length As Integer, ByVal fill As Action(Of Byte()), ByRef text As String) As Byte
        text = ""
        Return New LA.Form_C5IO().Parse_RelayData_Protocol_Content(Dat.IoReply(length, fill), text)
    End Function

    <Fact>
    Public Sub RelayParser_C5IOLayout()
        Dim text As String = Nothing
        ' Byte 7 = 1 gives 继电器执行成功. Byte 13 gives DO_Level 5, and bytes 14 and 16 give Relay_Level
        ' 0x80001, low byte first, so RELAY_1 and RELAY_20 are open.
        Assert.Equal(0, Relay(17, Sub(r)
                                      r(7) = 1
                                      r(8) = &H39
                                      r(9) = &HC
                                      r(10) = &HE4
                                      r(13) = &H5
                                      r(14) = &H1
                                      r(16) = &H8
                                  End Sub, text))
        Assert.StartsWith("C5IO回复数据解析 继电器执行成功" & vbCrLf & "DI1 TYPE:  按键 State: 没动作" & vbCrLf & "DI2 TYPE: PIR State:触发/点按" & vbCrLf &
                          "DI3 TYPE: 干接点 State:  长按" & vbCrLf & "DI4 TYPE:类型没定义 State:长按松开" & vbCrLf & "DI5 TYPE:类型没定义 State: 没动作" & vbCrLf &
                          "DI6 TYPE: 干接点 State: 没动作" & vbCrLf, text)
        Assert.Contains("DI7 TYPE:类型没定义 State: 没动作" & vbCrLf & "DO_Level:5 Relay_Level:80001" & vbCrLf & "DO_1  打开" & vbCrLf & "DO_2  关闭" & vbCrLf & "DO_3  打开", text)
        Assert.Contains("DO_5  关闭" & vbCrLf & "RELAY_1  打开" & vbCrLf & "RELAY_2  关闭", text)
        Assert.EndsWith("RELAY_19  关闭" & vbCrLf & "RELAY_20  打开" & vbCrLf, text)
    End Sub

    <Fact>
    Public Sub RelayParser_C12IOLayout()
        Dim text As String = Nothing
        ' Byte 7 = 2 gives 点动执行成功. DO level 0x10 sets bit 4, hence DO_5 open, and relay level
        ' 0x1000 sets bit 12, hence RELAY_13 open.
        Assert.Equal(0, Relay(23, Sub(r)
                                      r(7) = 2
                                      r(11) = &H2
                                      r(15) = &H3
                                      r(18) = &H10
                                      r(21) = &H10
                                  End Sub, text))
        Assert.StartsWith("C12IO回复数据解析 继电器点动执行成功" & vbCrLf, text)
        Assert.Contains("DI13 TYPE: PIR State:长按松开" & vbCrLf & "DO_Level:10 Relay_Level:1000" & vbCrLf, text)
        Assert.Contains("DO_5  打开" & vbCrLf & "RELAY_1  关闭", text)
        Assert.EndsWith("RELAY_12  关闭" & vbCrLf & "RELAY_13  打开" & vbCrLf, text)
    End Sub

    <Fact>
    Public Sub RelayParser_CSIOLayout()
        Dim text As String = Nothing
        ' Byte 7 = F0 gives 数据格式错误, and bytes 23 to 30 fill the version and RTC line, in decimal.
        ' Bytes 16 and 17, low first, give DI_Level 1234 and byte 18 gives DO_Level 3F. Bytes 20
        ' to 22 give Relay_Level 800001, so RELAY_1 and RELAY_24 are open.
        Assert.Equal(0, Relay(31, Sub(r)
                                      r(7) = &HF0
                                      r(16) = &H34
                                      r(17) = &H12
                                      r(18) = &H3F
                                      r(20) = &H1
                                      r(22) = &H80
                                      r(23) = 5
                                      Array.Copy(New Byte() {24, 5, 17, 12, 34, 56, 5}, 0, r, 24, 7)
                                  End Sub, text))
        Assert.StartsWith("CSIO回复数据解析 数据格式错误" & vbCrLf & "CSIO版本： 5     RTC时间：2024- 5-17 12:34:56 星期 5" & vbCrLf, text)
        Assert.Contains("DI13 TYPE:类型没定义 State: 没动作" & vbCrLf & "DI_Level:1234  DO_Level:3F  Relay_Level:800001" & vbCrLf, text)
        Assert.Contains("DO_5  打开" & vbCrLf & "RELAY_1  打开" & vbCrLf & "RELAY_2  关闭", text)
        Assert.EndsWith("RELAY_24  打开" & vbCrLf, text)
    End Sub

    <Fact>
    Public Sub RelayParser_ErrorCodes_AndAnUnknownLength()
        Dim text As String = Nothing
        Dim bad_sum As Byte() = Dat.IoReply(17, Sub(r) r(7) = 0)
        ' Flipping the check byte after IoReply computed it gives status 1.
        bad_sum(5) = CByte(bad_sum(5) Xor 1)
        Assert.Equal(1, New LA.Form_C5IO().Parse_RelayData_Protocol_Content(bad_sum, text))
        ' Bytes changed inside fill are covered by the check byte, so only the field is wrong:
        ' type F2 gives 2, a length byte of 16 in a 17-byte reply gives 3, and command 20 gives 4.
        Assert.Equal(2, Relay(17, Sub(r) r(2) = &HF2, text))
        Assert.Equal(3, Relay(17, Sub(r) r(4) = 16, text))
        Assert.Equal(4, Relay(17, Sub(r) r(6) = &H20, text))
        ' The failed parses leave text empty.
        Assert.Equal("", text)
        ' A length of 20, none of 17, 23 or 31, still returns 0, with only the result line.
        Assert.Equal(0, Relay(20, Sub(r) r(7) = 0, text))
        Assert.Equal("查询成功" & vbCrLf, text)
    End Sub
End Class
