Imports System.IO

''' <summary>
''' Builds the host's log records for the tests, and writes them to .dat files.
''' </summary>
Public Module Dat
    Private Function DateWord(ByVal day As Integer) As Integer
        Return (24 << 10) Or (5 << 5) Or day
    End Function

    ''' <summary>
    ''' LogAnalysisTools' format: A5, serial, two-byte length (low first), check byte, date word
    ''' (high first), type, milliseconds since midnight (low first), payload, 5A. Day 17 is 2024-05-17.
    ''' </summary>
    Public Function Record(ByVal sn As Byte, ByVal type As Byte, ByVal payload As Byte(), Optional ByVal ms As Integer = 45296789, Optional ByVal day As Integer = 17) As Byte()
        Dim r As New List(Of Byte) From {&HA5, sn, 0, 0, 0, CByte(DateWord(day) >> 8), CByte(DateWord(day) And &HFF), type}
        r.AddRange(BitConverter.GetBytes(ms))
        r.AddRange(payload)
        r.Add(&H5A)
        r(2) = CByte(r.Count And &HFF)
        r(3) = CByte(r.Count >> 8)
        r(4) = Check(r)
        Return r.ToArray()
    End Function

    ''' <summary>
    ''' WindowsApp1's format: as Record, with a one-byte length at 2 and the check byte at 3.
    ''' </summary>
    Public Function Frame(ByVal sn As Byte, ByVal type As Byte, ByVal payload As Byte(), Optional ByVal ms As Integer = 45296789, Optional ByVal day As Integer = 17) As Byte()
        Dim r As New List(Of Byte) From {&HA5, sn, 0, 0, CByte(DateWord(day) >> 8), CByte(DateWord(day) And &HFF), type}
        r.AddRange(BitConverter.GetBytes(ms))
        r.AddRange(payload)
        r.Add(&H5A)
        r(2) = CByte(r.Count)
        r(3) = Check(r)
        Return r.ToArray()
    End Function

    ''' <summary>
    ''' The byte that makes all bytes sum to FF, modulo 256.
    ''' </summary>
    Private Function Check(ByVal bytes As IEnumerable(Of Byte)) As Byte
        Return CByte((&HFF - bytes.Sum(Function(b) CInt(b))) And &HFF)
    End Function

    ''' <summary>
    ''' An IO module's reply of the given length (17 C5IO, 23 C12IO, 31 CSIO): type F1 at 2, length
    ''' at 4, check byte at 5, reply command A0 at 6, then the bytes that fill sets from 7 on.
    ''' </summary>
    Public Function IoReply(ByVal length As Integer, ByVal fill As Action(Of Byte())) As Byte()
        Dim f(length - 1) As Byte
        f(2) = &HF1
        f(4) = CByte(length)
        f(6) = &HA0
        fill(f)
        f(5) = Check(f)
        Return f
    End Function

    Public Function Join(ParamArray parts As Byte()()) As Byte()
        Return parts.SelectMany(Function(p) p).ToArray()
    End Function

    Public Function WriteDat(ByVal bytes As Byte()) As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".dat")
        File.WriteAllBytes(path, bytes)
        Return path
    End Function
End Module
