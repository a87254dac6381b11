' The cartridge reader: its handle, the commands sent to it, and the log of Form1.
Module カメレオンUSB

    Public CUSB_HANDLE As Integer
    Public オープンＳＷ As Integer

    ' Sends the first length bytes of D to the device.
    Public Function カメレオンコマンド書込(D() As Byte, length As Integer) As Integer
        Return DLL_USB_WRITE(CUSB_HANDLE, D, length)
    End Function

    ' Reads the device's answer to the last command, length bytes, into D.
    Public Function カメレオンデータ読込(D() As Byte, length As Integer) As Integer
        Return DLL_USB_READ(CUSB_HANDLE, D, length)
    End Function

    ' The device set-up after connect: the cartridge lines stay low until a cartridge is read.
    Public Sub カメレオン初期設定()
        ポート出力L()
    End Sub

    ' Drives every cartridge line low, so that the cartridge can be pulled.
    Public Sub ポート出力L()
        カメレオンコマンド書込(New Byte() {CMD_バス, 0}, 2)
    End Sub

    ' Writes value to the cartridge I/O port.
    Public Sub ポート書込(port As Byte, value As Integer)
        カメレオンコマンド書込(New Byte() {CMD_ポート書込, port, CByte(value And &HFF)}, 3)
    End Sub

    ' Adds a line to the log and scrolls it into view.
    Public Sub LIST_MSG(msg As String)
        Form1.ListView1.Items.Add(msg).EnsureVisible()
    End Sub

    ' Colours the log's last line.
    Public Sub LIST_COLOR(c As Color)
        Form1.ListView1.Items(Form1.ListView1.Items.Count - 1).ForeColor = c
    End Sub

    Public Sub 最終行削除()
        Form1.ListView1.Items.RemoveAt(Form1.ListView1.Items.Count - 1)
    End Sub

End Module
