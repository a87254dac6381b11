' Stand-in for the cartridge reader's Windows DLL and for the reader itself, with a WS cartridge
' inserted. It is no driver: it decodes the program's commands (src/コマンド.vb) against a ROM
' image. The environment variable CUSB_CARTRIDGE names the image; unset, no device is found. With
' no file at that path the slot is empty and every read gives FFh. The cartridge's save memory
' (SRAM or EEPROM, as the image's header says) is kept in the file beside the image named like
' it with ".ram" added, so that what a write puts there a later read gets back.
Public Module CUSB

    Private 開いたハンドル As Integer    ' 0 while the device is closed
    Private 最後のハンドル As Integer
    Private rom() As Byte               ' Nothing: the slot is empty
    Private ram() As Byte               ' the save memory, Nothing when the cartridge has none
    Private eepromあり As Boolean
    Private ramファイル As String
    Private バス As Boolean              ' False: every cartridge line is low
    Private eep書込許可 As Boolean
    Private ports(255) As Byte
    Private 応答() As Byte = {}

    ' Opens the device. Returns 0 and a handle, or 1 when no device is found.
    Public Function DLL_USB_INIT(ByRef handle As Integer, fw() As Byte, key() As Byte) As Integer
        Dim path As String = Environment.GetEnvironmentVariable("CUSB_CARTRIDGE")
        If String.IsNullOrEmpty(path) OrElse fw Is Nothing OrElse key Is Nothing Then Return 1

        rom = Nothing
        ram = Nothing
        If IO.File.Exists(path) Then
            rom = IO.File.ReadAllBytes(path)
            Dim code As Byte = rom(rom.Length - 16 + &HB)
            Select Case code
                Case &H1 : ram = New Byte(&H2000 - 1) {}
                Case &H2 : ram = New Byte(&H8000 - 1) {}
                Case &H3 : ram = New Byte(&H20000 - 1) {}
                Case &H4 : ram = New Byte(&H40000 - 1) {}
                Case &H5 : ram = New Byte(&H80000 - 1) {}
                Case &H10 : ram = New Byte(128 - 1) {}
                Case &H50 : ram = New Byte(1024 - 1) {}
                Case &H20 : ram = New Byte(2048 - 1) {}
            End Select
            eepromあり = code >= &H10
            ramファイル = path & ".ram"
            If ram IsNot Nothing Then
                For i As Integer = 0 To ram.Length - 1
                    ram(i) = &HFF
                Next
                If IO.File.Exists(ramファイル) Then
                    Dim kept() As Byte = IO.File.ReadAllBytes(ramファイル)
                    Array.Copy(kept, ram, Math.Min(kept.Length, ram.Length))
                End If
            End If
        End If
        Array.Clear(ports, 0, ports.Length)
        バス = False
        eep書込許可 = False
        最後のハンドル += 1
        開いたハンドル = 最後のハンドル
        handle = 開いたハンドル
        Return 0
    End Function

    ' Closes the device. Returns 0, or 1 for a handle that is not open.
    Public Function DLL_USB_CLOSE(handle As Integer) As Integer
        If handle = 0 OrElse handle <> 開いたハンドル Then Return 1
        開いたハンドル = 0
        Return 0
    End Function

    ' Sends the device one command of length bytes. Returns 0, or 1 for a handle that is not
    ' open, 2 for a command it does not know.
    Public Function DLL_USB_WRITE(handle As Integer, buf() As Byte, length As Integer) As Integer
        If handle = 0 OrElse handle <> 開いたハンドル Then Return 1
        Select Case buf(0)
            Case CMD_ウエイト
                ' The stand-in's bus has no timing to keep.
            Case CMD_バス
                バス = (buf(1) = 1)
                If Not バス Then eep書込許可 = False
            Case CMD_ポート書込
                ports(buf(1)) = buf(2)
                If buf(1) = PORT_EEP制御 Then EEPROM動作(buf(2))
            Case CMD_ポート読込
                ReDim 応答(buf(2) - 1)
                For i As Integer = 0 To 応答.Length - 1
                    応答(i) = If(rom Is Nothing, CByte(&HFF), ports(buf(1) + i))
                Next
            Case CMD_メモリ読込
                ReDim 応答(数(buf, 4) - 1)
                For i As Integer = 0 To 応答.Length - 1
                    応答(i) = 読む(数(buf, 1) + i)
                Next
            Case CMD_メモリ書込
                Dim address As Integer = 数(buf, 1)
                Dim count As Integer = 数(buf, 4)
                If SRAMに書ける(address) Then
                    For i As Integer = 0 To count - 1
                        ram(SRAM番地((address + i) And &HFFFF)) = buf(7 + i)
                    Next
                    保存(SRAM番地(address And &HFFFF), count)
                End If
            Case Else
                Return 2
        End Select
        Return 0
    End Function

    ' Reads the answer to the last command, up to length bytes, into buf. Returns 0, or 1 for a
    ' handle that is not open.
    Public Function DLL_USB_READ(handle As Integer, buf() As Byte, length As Integer) As Integer
        If handle = 0 OrElse handle <> 開いたハンドル Then Return 1
        Array.Copy(応答, buf, Math.Min(length, 応答.Length))
        応答 = New Byte() {}
        Return 0
    End Function

    ' The 3-byte number at buf(i), high byte first.
    Private Function 数(buf() As Byte, i As Integer) As Integer
        Return (CInt(buf(i)) << 16) Or (CInt(buf(i + 1)) << 8) Or buf(i + 2)
    End Function

    Private Function SRAMを見る() As Boolean
        Return (ports(PORT_メモリ制御) And 1) = 0
    End Function

    Private Function SRAM番地(offset As Integer) As Integer
        Return (ports(PORT_SRAMバンク) * &H10000 + offset) Mod ram.Length
    End Function

    ' A byte of the cartridge's 20-bit address space, as the bank mapper shows it.
    Private Function 読む(address As Integer) As Byte
        If rom Is Nothing Then Return &HFF
        If Not バス Then Return 0
        Dim segment As Integer = address >> 16
        Dim offset As Integer = address And &HFFFF
        Select Case segment
            Case 0
                Return &HFF
            Case 1
                If Not SRAMを見る() Then Return ROMバイト(ports(PORT_SRAMバンク), offset)
                If ram Is Nothing OrElse eepromあり Then Return &HFF
                Return ram(SRAM番地(offset))
            Case 2
                Return ROMバイト(ports(PORT_ROMバンク0), offset)
            Case 3
                Return ROMバイト(ports(PORT_ROMバンク1), offset)
            Case Else
                Return ROMバイト(((ports(PORT_ROMリニア) And &HF) << 4) Or segment, offset)
        End Select
    End Function

    ' The ROM sits at the top of the 256 banks of 64 KiB and repeats below itself.
    Private Function ROMバイト(bank As Integer, offset As Integer) As Byte
        Dim a As Long = (CLng(bank) * &H10000 + offset - &H1000000L) Mod rom.Length
        If a < 0 Then a += rom.Length
        Return rom(CInt(a))
    End Function

    ' Writes reach the SRAM only, through the segment 1; the ROM ignores them.
    Private Function SRAMに書ける(address As Integer) As Boolean
        Return rom IsNot Nothing AndAlso バス AndAlso ram IsNot Nothing AndAlso Not eepromあり AndAlso
            address >> 16 = 1 AndAlso SRAMを見る()
    End Function

    ' The 93Cx6 EEPROM behind the mapper's ports C4 to C8: read, write after write-enable, and
    ' the write-enable command.
    Private Sub EEPROM動作(control As Byte)
        If rom Is Nothing OrElse Not バス OrElse ram Is Nothing OrElse Not eepromあり Then Return
        Dim bits As Integer = If(ram.Length <= 128, 6, 10)
        Dim c As Integer = ports(PORT_EEPコマンド) Or (CInt(ports(PORT_EEPコマンド + 1)) << 8)
        If (c >> (bits + 2) And 1) = 0 Then Return
        Dim opcode As Integer = c >> bits And 3
        Dim word As Integer = (c And ((1 << bits) - 1)) Mod (ram.Length \ 2)
        If (control And EEP_読込) <> 0 AndAlso opcode = 2 Then
            ports(PORT_EEPデータ) = ram(2 * word)
            ports(PORT_EEPデータ + 1) = ram(2 * word + 1)
        ElseIf (control And EEP_書込) <> 0 AndAlso opcode = 1 AndAlso eep書込許可 Then
            ram(2 * word) = ports(PORT_EEPデータ)
            ram(2 * word + 1) = ports(PORT_EEPデータ + 1)
            保存(2 * word, 2)
        ElseIf (control And EEP_短コマンド) <> 0 AndAlso opcode = 0 AndAlso (c >> (bits - 2) And 3) = 3 Then
            eep書込許可 = True
        End If
    End Sub

    ' Writes count bytes of the save memory from index into its file.
    Private Sub 保存(index As Integer, count As Integer)
        Using f As New IO.FileStream(ramファイル, IO.FileMode.OpenOrCreate)
            If f.Length <> ram.Length Then
                f.SetLength(ram.Length)
                index = 0
                count = ram.Length
            End If
            f.Position = index
            f.Write(ram, index, Math.Min(count, ram.Length - index))
        End Using
    End Sub

End Module
