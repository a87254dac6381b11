' The WS cartridge through the reader: bank mapper set-up, header, ROM read and checksum, and
' the progress bar and save dialog of Form1.
Module WS_ROM

    ' The bytes last read.
    Public ReadData() As Byte
    ' The cartridge's mapper needs its general-purpose output low before the ROM read.
    Public WS_GPIO_L As Boolean

    ' The title table beside the program: maker ID, game ID (2 hex digits each) and title,
    ' separated by tabs.
    Private Const タイトル表 As String = "WS_TITLE.txt"
    Private ReadOnly ROMサイズ名() As String = {"1Mbit", "2Mbit", "4Mbit", "8Mbit", "16Mbit", "24Mbit", "32Mbit", "48Mbit", "64Mbit", "128Mbit"}
    ' Bytes a read command asks for at most, so that the progress bar moves.
    Private Const ブロック As Integer = &H1000

    ' Drives the cartridge bus and sets the bank registers to the top banks.
    Public Sub WS初期設定()
        カメレオンコマンド書込(New Byte() {CMD_バス, 1}, 2)
        ポート書込(PORT_ROMリニア, &HFF)
        ポート書込(PORT_SRAMバンク, &HFF)
        ポート書込(PORT_ROMバンク0, &HFF)
        ポート書込(PORT_ROMバンク1, &HFF)
    End Sub

    ' The 2003 mapper: the segment 1 shows the SRAM.
    Public Sub WSMMC2003()
        ポート書込(PORT_メモリ制御, 0)
    End Sub

    ' Drives the 2003 mapper's general-purpose output low.
    Public Sub GPIO()
        ポート書込(PORT_GPO有効, &HF)
        ポート書込(PORT_GPOデータ, 0)
    End Sub

    ' The header: the last 16 bytes of the top bank.
    Public Sub WS_READ_ROM_HEAD()
        ReDim ReadData(15)
        ポート書込(PORT_ROMバンク0, &HFF)
        メモリ読込(SEG_ROM0 + &HFFF0, ReadData, 0, 16, False)
    End Sub

    ' {title, maker ID, game ID, type} from the header at the end of ReadData.
    Public Function WS_T_H_M() As Object()
        Dim h As Integer = ReadData.Length - 16
        Dim maker As String = Hex(ReadData(h + 6)).PadLeft(2, "0"c)
        Dim game As String = Hex(ReadData(h + 8)).PadLeft(2, "0"c)
        Dim title As String = "不明"
        Dim table As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, タイトル表)
        If IO.File.Exists(table) Then
            For Each line As String In IO.File.ReadAllLines(table)
                Dim f() As String = line.Split(ControlChars.Tab)
                If f.Length >= 3 AndAlso f(0).ToUpper = maker AndAlso f(1).ToUpper = game Then
                    title = f(2)
                    Exit For
                End If
            Next
        End If
        ' The mapper byte: 1 is the 2003 mapper, whose general-purpose output is driven low.
        WS_GPIO_L = (ReadData(h + &HD) = 1)
        Dim type As String = If((ReadData(h + 7) And 1) = 1, "カラー", "モノクロ")
        Return New Object() {title, maker, game, type}
    End Function

    ' {text, index in ComboBox_ROM_SIZE} of the header's ROM size code.
    Public Function WS_ROMサイズ() As Object()
        Dim code As Integer = ReadData(ReadData.Length - 16 + &HA)
        If code < ROMサイズ名.Length Then
            Return New Object() {ROMサイズ名(code), code + 1}
        End If
        Return New Object() {"不明", 0}
    End Function

    ' {text, index in ComboBox_RAM_SIZE_TYPE} of the header's save type code.
    Public Function WS_RAMサイズ() As Object()
        Select Case ReadData(ReadData.Length - 16 + &HB)
            Case &H0 : Return New Object() {"RAMなし", 1}
            Case &H1 : Return New Object() {"SRAM 64Kbit", 2}
            Case &H2 : Return New Object() {"SRAM 256Kbit", 3}
            Case &H3 : Return New Object() {"SRAM 1Mbit", 4}
            Case &H4 : Return New Object() {"SRAM 2Mbit", 5}
            Case &H5 : Return New Object() {"SRAM 4Mbit", 6}
            Case &H10 : Return New Object() {"EEPROM 1Kbit", 7}
            Case &H50 : Return New Object() {"EEPROM 8Kbit", 8}
            Case &H20 : Return New Object() {"EEPROM 16Kbit", 9}
        End Select
        Return New Object() {"不明", 0}
    End Function

    ' Reads size bytes of ROM into ReadData, bank by bank from the bank start (0 is the ROM's
    ' first bank; the ROM sits at the top of the bank space), at the speed of the settings.
    Public Sub WS_READ_ROM2(size As Integer, start As Integer, progress As Boolean)
        Dim wait As Byte
        If My.Settings.ROM低速 = True Then
            wait = 8
        ElseIf My.Settings.ROM中速 = True Then
            wait = 4
        ElseIf My.Settings.ROM高速 = True Then
            wait = 1
        End If
        カメレオンコマンド書込(New Byte() {CMD_ウエイト, wait}, 2)

        ReDim ReadData(size - 1)
        Dim banks As Integer = (size + &HFFFF) \ &H10000
        For i As Integer = 0 To banks - 1
            ポート書込(PORT_ROMバンク0, &H100 - banks + start + i)
            メモリ読込(SEG_ROM0, ReadData, i * &H10000, Math.Min(&H10000, size - i * &H10000), progress)
        Next
    End Sub

    ' {calculated, from header, match}: the 16-bit sum of ReadData but its last two bytes,
    ' against the little-endian word in them.
    Public Function WS_サム判定() As Object()
        Dim sum As Integer = 0
        For i As Integer = 0 To ReadData.Length - 3
            sum = (sum + ReadData(i)) And &HFFFF
        Next
        Dim head As Integer = ReadData(ReadData.Length - 2) Or (CInt(ReadData(ReadData.Length - 1)) << 8)
        Return New Object() {Hex(sum).PadLeft(4, "0"c), Hex(head).PadLeft(4, "0"c), sum = head}
    End Function

    ' Reads count bytes from the 20-bit address into buffer at offset.
    Public Sub メモリ読込(address As Integer, buffer() As Byte, offset As Integer, count As Integer, progress As Boolean)
        Dim answer() As Byte
        Do While count > 0
            Dim n As Integer = Math.Min(count, ブロック)
            カメレオンコマンド書込(転送命令(CMD_メモリ読込, address, n), 7)
            ReDim answer(n - 1)
            カメレオンデータ読込(answer, n)
            Array.Copy(answer, 0, buffer, offset, n)
            If progress Then プログレス進行(n)
            address += n
            offset += n
            count -= n
        Loop
    End Sub

    ' A memory command: cmd, the 20-bit address and the byte count, each high byte first.
    Public Function 転送命令(cmd As Byte, address As Integer, count As Integer) As Byte()
        Return New Byte() {cmd, CByte(address >> 16 And &HFF), CByte(address >> 8 And &HFF), CByte(address And &HFF),
                           CByte(count >> 16 And &HFF), CByte(count >> 8 And &HFF), CByte(count And &HFF)}
    End Function

    Public Sub プログレスバー設定1(min As Integer, max As Integer)
        Form1.ProgressBar1.Minimum = min
        Form1.ProgressBar1.Maximum = max
        Form1.ProgressBar1.Value = min
    End Sub

    Public Sub プログレス進行(n As Integer)
        Form1.ProgressBar1.Value = Math.Min(Form1.ProgressBar1.Value + n, Form1.ProgressBar1.Maximum)
        Application.DoEvents()
    End Sub

    Public Sub プログレスバー設定3()
        Form1.ProgressBar1.Value = Form1.ProgressBar1.Minimum
    End Sub

    ' Shows the save dialog with filter and name as the suggested file name, writes data to the
    ' chosen file, and returns whether it was written.
    Public Function ファイル保存(data() As Byte, name As String, filter As String) As Boolean
        Form1.SaveFileDialog1.Filter = filter
        Form1.SaveFileDialog1.FileName = name
        If Form1.SaveFileDialog1.ShowDialog(Form1) = DialogResult.OK Then
            IO.File.WriteAllBytes(Form1.SaveFileDialog1.FileName, data)
            Return True
        End If
        Return False
    End Function

End Module
