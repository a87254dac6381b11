' The command bytes that the program sends to the cartridge reader, and the cartridge's I/O
' ports that they address. The device stand-in in stubs/ compiles this same file to decode them.
Friend Module コマンド

    ' D0 n: bus access wait n. The ROM speed of the settings, and 14h before EEPROM transfers.
    Public Const CMD_ウエイト As Byte = &HD0
    ' E0 n: 1 drives the cartridge bus, 0 drives every cartridge line low.
    Public Const CMD_バス As Byte = &HE0
    ' A0 p v: writes v to the cartridge I/O port p.
    Public Const CMD_ポート書込 As Byte = &HA0
    ' A1 p n: answers n bytes read from the ports p, p+1, ...
    Public Const CMD_ポート読込 As Byte = &HA1
    ' B0 a2 a1 a0 n2 n1 n0: answers n bytes read from the 20-bit address a.
    Public Const CMD_メモリ読込 As Byte = &HB0
    ' B1 a2 a1 a0 n2 n1 n0 d...: writes the n bytes d at the 20-bit address a.
    Public Const CMD_メモリ書込 As Byte = &HB1

    ' The bank mapper's ports.
    Public Const PORT_ROMリニア As Byte = &HC0   ' ROM bank of the segments 4 to F
    Public Const PORT_SRAMバンク As Byte = &HC1  ' SRAM bank of the segment 1
    Public Const PORT_ROMバンク0 As Byte = &HC2  ' ROM bank of the segment 2
    Public Const PORT_ROMバンク1 As Byte = &HC3  ' ROM bank of the segment 3
    Public Const PORT_EEPデータ As Byte = &HC4   ' EEPROM data word, C4 low and C5 high
    Public Const PORT_EEPコマンド As Byte = &HC6 ' EEPROM command and address, C6 low and C7 high
    Public Const PORT_EEP制御 As Byte = &HC8     ' EEPROM control: 10h read, 20h write, 40h short command
    Public Const PORT_GPO有効 As Byte = &HCC     ' general-purpose output enable (2003 mapper)
    Public Const PORT_GPOデータ As Byte = &HCD   ' general-purpose output data (2003 mapper)
    Public Const PORT_メモリ制御 As Byte = &HCE  ' bit 0: the segment 1 shows ROM instead of SRAM (2003 mapper)

    Public Const EEP_読込 As Byte = &H10
    Public Const EEP_書込 As Byte = &H20
    Public Const EEP_短コマンド As Byte = &H40

    Public Const SEG_SRAM As Integer = &H10000
    Public Const SEG_ROM0 As Integer = &H20000

End Module
