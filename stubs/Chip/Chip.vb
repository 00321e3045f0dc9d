' Stand-in for the MCP39F511 chip: answers the chip's side of the serial protocol on standard
' input and output (socat links it to a pseudo-terminal, see stubs/start-chip.sh). Its register
' map, the byte image of addresses 0x00..0xFF, is loaded from the text file named on the command
' line: each line "AA: b0 b1 ..." puts the hex bytes from address AA on; "#" starts a comment.
' A frame is 0xA5, its length, commands, and the sum of the other bytes mod 256. Commands: 0x41
' sets the address pointer, 0x4E n reads n bytes there (answered 0x06, n + 3, data, checksum),
' 0x4D n data writes them and 0x53 saves to flash (answered 0x06). A bad checksum is answered
' 0x51, a command it does not know 0x15. A save with 0xA5A5 written at 0x5E reloads the map as it
' was loaded, the chip's factory parameters.
Imports System.IO

Module Chip

    ReadOnly Registers(255) As Byte
    Dim Factory As Byte()

    Sub Main(args As String())
        For Each line In File.ReadAllLines(args(0))
            Dim text = line.Split("#"c)(0).Trim()
            If text = "" Then Continue For
            Dim parts = text.Split(":"c)
            Dim address = Convert.ToInt32(parts(0).Trim(), 16)
            For Each value In parts(1).Split({" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                Registers(address) = Convert.ToByte(value, 16)
                address += 1
            Next
        Next

        Factory = CType(Registers.Clone(), Byte())

        Dim input = Console.OpenStandardInput()
        Dim output = Console.OpenStandardOutput()
        Do
            Dim header = input.ReadByte()
            If header < 0 Then Exit Do
            If header <> &HA5 Then Continue Do
            Dim length = input.ReadByte()
            If length < 4 Then Continue Do
            Dim frame(length - 1) As Byte
            frame(0) = &HA5
            frame(1) = CByte(length)
            Dim got = 2
            Do While got < length
                Dim n = input.Read(frame, got, length - got)
                If n <= 0 Then Exit Sub
                got += n
            Loop
            Dim reply = Answer(frame)
            output.Write(reply, 0, reply.Length)
            output.Flush()
        Loop
    End Sub

    Function Answer(frame As Byte()) As Byte()
        Dim last = frame.Length - 1
        If frame.Take(last).Sum(Function(b) CInt(b)) Mod 256 <> frame(last) Then Return {&H51}
        Dim pointer = 0
        Dim data As Byte() = Nothing
        Dim i = 2
        Do While i < last
            Select Case frame(i)
                Case &H41
                    pointer = (frame(i + 1) << 8) Or frame(i + 2)
                    i += 3
                Case &H4E
                    Dim count = frame(i + 1)
                    data = Enumerable.Range(pointer, count).Select(Function(a) Registers(a And 255)).ToArray()
                    i += 2
                Case &H4D
                    Dim count = frame(i + 1)
                    For k = 0 To count - 1
                        Registers((pointer + k) And 255) = frame(i + 2 + k)
                    Next
                    i += 2 + count
                Case &H53
                    If Registers(&H5E) = &HA5 AndAlso Registers(&H5F) = &HA5 Then Factory.CopyTo(Registers, 0)
                    i += 1
                Case Else
                    Return {&H15}
            End Select
        Loop
        If data Is Nothing Then Return {&H6}
        Dim reply = {CByte(&H6), CByte(data.Length + 3)}.Concat(data).ToList()
        reply.Add(CByte(reply.Sum(Function(b) CInt(b)) Mod 256))
        Return reply.ToArray()
    End Function

End Module
