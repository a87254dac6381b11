' The cartridge's save memory through the reader: SRAM and EEPROM read and write, CRC-32, the
' hex dump in the log and the open dialog.
Module WS_RAM

    ' The bytes to write.
    Public WriteData() As Byte

    Private 表示１６進文字列() As String
    Private 表示文字列() As String

    ' Reads size bytes of SRAM into ReadData through the SRAM bank of the segment 1.
    Public Sub SRAM_READ(size As Integer, progress As Boolean)
        ReDim ReadData(size - 1)
        For bank As Integer = 0 To (size - 1) \ &H10000
            ポート書込(PORT_SRAMバンク, bank)
            メモリ読込(SEG_SRAM, ReadData, bank * &H10000, Math.Min(&H10000, size - bank * &H10000), progress)
        Next
    End Sub

    ' Sets the cartridge up and writes size bytes of data to SRAM, 256 bytes a command.
    Public Sub SRAM_WRITE_256BYTE(data() As Byte, size As Integer)
        WS初期設定()
        WSMMC2003()
        For offset As Integer = 0 To size - 1 Step &H100
            If (offset And &HFFFF) = 0 Then ポート書込(PORT_SRAMバンク, offset >> 16)
            Dim n As Integer = Math.Min(&H100, size - offset)
            Dim D() As Byte = 転送命令(CMD_メモリ書込, SEG_SRAM + (offset And &HFFFF), n)
            ReDim Preserve D(6 + n)
            Array.Copy(data, offset, D, 7, n)
            カメレオンコマンド書込(D, D.Length)
            プログレス進行(n)
        Next
    End Sub

    ' Address bits of the EEPROM's commands: 6 for 1Kbit, 10 for 8 and 16 Kbit.
    Private Function EEPアドレス長(size As Integer) As Integer
        Return If(size <= 128, 6, 10)
    End Function

    ' Hands the EEPROM a command: start bit, opcode and address, then the mapper's control.
    Private Sub EEPコマンド(size As Integer, opcode As Integer, address As Integer, control As Byte)
        Dim bits As Integer = EEPアドレス長(size)
        Dim c As Integer = (1 << (bits + 2)) Or (opcode << bits) Or address
        ポート書込(PORT_EEPコマンド, c)
        ポート書込(PORT_EEPコマンド + 1, c >> 8)
        ポート書込(PORT_EEP制御, control)
    End Sub

    ' Enables EEPROM writes (the write-enable command: opcode 0, address 11xx...).
    Public Sub EEP_unprotect(size As Integer)
        EEPコマンド(size, 0, 3 << (EEPアドレス長(size) - 2), EEP_短コマンド)
    End Sub

    ' Reads size bytes of EEPROM into ReadData, word by word.
    Public Sub WS_EEP_READ(size As Integer)
        ReDim ReadData(size - 1)
        Dim answer(1) As Byte
        For w As Integer = 0 To size \ 2 - 1
            EEPコマンド(size, 2, w, EEP_読込)
            カメレオンコマンド書込(New Byte() {CMD_ポート読込, PORT_EEPデータ, 2}, 3)
            カメレオンデータ読込(answer, 2)
            ReadData(2 * w) = answer(0)
            ReadData(2 * w + 1) = answer(1)
            プログレス進行(2)
        Next
    End Sub

    ' Writes size bytes of data to EEPROM word by word, waiting WP_TIME ms after each.
    Public Sub EEP_WRITE(data() As Byte, size As Integer, WP_TIME As Integer)
        For w As Integer = 0 To size \ 2 - 1
            ポート書込(PORT_EEPデータ, data(2 * w))
            ポート書込(PORT_EEPデータ + 1, data(2 * w + 1))
            EEPコマンド(size, 1, w, EEP_書込)
            Threading.Thread.Sleep(WP_TIME)
            プログレス進行(2)
        Next
    End Sub

    ' The CRC-32 of data(first..last) as 8 hex digits.
    Public Function CRC計算(data() As Byte, first As Integer, last As Integer) As String
        Dim crc As UInteger = &HFFFFFFFFUI
        For i As Integer = first To last
            crc = crc Xor data(i)
            For b As Integer = 0 To 7
                If (crc And 1UI) <> 0 Then
                    crc = (crc >> 1) Xor &HEDB88320UI
                Else
                    crc >>= 1
                End If
            Next
        Next
        Return Hex(Not crc).PadLeft(8, "0"c)
    End Function

    Public Sub 表示１６進文字列テーブル初期設定()
        ReDim 表示１６進文字列(255)
        For i As Integer = 0 To 255
            表示１６進文字列(i) = Hex(i).PadLeft(2, "0"c)
        Next
    End Sub

    ' Printable ASCII as itself, every other byte as a dot.
    Public Sub 表示文字列テーブル初期設定()
        ReDim 表示文字列(255)
        For i As Integer = 0 To 255
            表示文字列(i) = If(i >= &H20 AndAlso i <= &H7E, ChrW(i).ToString, ".")
        Next
    End Sub

    ' Lists ReadData from start for size bytes in the log: address, 16 bytes in hex, characters.
    Public Sub ダンプ表示2(start As Integer, size As Integer)
        Form1.ListView1.BeginUpdate()
        For a As Integer = start To start + size - 1 Step 16
            Dim hexs As New Text.StringBuilder
            Dim chars As New Text.StringBuilder
            For i As Integer = a To Math.Min(a + 15, start + size - 1)
                hexs.Append(表示１６進文字列(ReadData(i))).Append(" ")
                chars.Append(表示文字列(ReadData(i)))
            Next
            LIST_MSG(Hex(a).PadLeft(6, "0"c) & " : " & hexs.ToString & ": " & chars.ToString)
        Next
        Form1.ListView1.EndUpdate()
    End Sub

    ' Reads the file chosen in an open dialog with filter into WriteData; False when cancelled.
    Public Function ファイルを開く(filter As String) As Boolean
        Using OFD As New OpenFileDialog()
            OFD.Filter = filter
            If OFD.ShowDialog(Form1) <> DialogResult.OK Then Return False
            WriteData = IO.File.ReadAllBytes(OFD.FileName)
        End Using
        Return True
    End Function

End Module
