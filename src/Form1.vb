' Drives a USB cartridge reader from one form: it loads a firmware image from the resources, opens
' the device with a key built from the clock, reads the cartridge header, dumps the ROM, and reads
' or writes save memory as SRAM or EEPROM. The connect and disconnect handlers keep the shared
' flag オープンＳＷ and the handle CUSB_HANDLE in step with the Enabled state of the menus and group
' boxes. Each cartridge handler calls WS初期設定 and WSMMC2003 before touching the cartridge, passes
' data through the shared buffers ReadData and WriteData, and ends with ポート出力L. A header read,
' from the cartridge or from a file, fills the size combo boxes and enables the ROM and RAM
' groups; each handler then turns the selected combo index into a byte count.
Imports System.IO

Public Class Form1
    ''' <summary>
    ''' Firmware image handed to DLL_USB_INIT. The declaration gives 4097 bytes, and
    ''' カメレオンＵＳＢファームウエア読込 replaces the array at load time.
    ''' </summary>
    Private fw_bin(4096) As Byte
    Private メッセージ As String
    Private 初期設定完了 As Integer

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' More than one process with this executable's name means another copy is already running,
        ' so this one shows an error and closes before any setup or USB work.
        If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
            MessageBox.Show(Me, "多重起動はできません。", "SFメモリ書換", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Return
        End If

        ' Item order matters: Button_ROM吸い出し_Click maps each index to a byte count, and index 0 is
        ' the prompt that makes it return early.
        ComboBox_ROM_SIZE.Items.Add("選択してください")
        ComboBox_ROM_SIZE.Items.Add("  1Mbit [  128Kbyte]")
        ComboBox_ROM_SIZE.Items.Add("  2Mbit [  256Kbyte]")
        ComboBox_ROM_SIZE.Items.Add("  4Mbit [  512Kbyte]")
        ComboBox_ROM_SIZE.Items.Add("  8Mbit [ 1024Kbyte]")
        ComboBox_ROM_SIZE.Items.Add(" 16Mbit [ 2048Kbyte]")
        ComboBox_ROM_SIZE.Items.Add(" 24Mbit [ 3072Kbyte]")
        ComboBox_ROM_SIZE.Items.Add(" 32Mbit [ 4096Kbyte]")
        ComboBox_ROM_SIZE.Items.Add(" 48Mbit [ 6144Kbyte]")
        ComboBox_ROM_SIZE.Items.Add(" 64Mbit [ 8192Kbyte]")
        ComboBox_ROM_SIZE.Items.Add("128Mbit [16384Kbyte]")
        ComboBox_ROM_SIZE.SelectedIndex = 0

        ' Indexes 2 to 6 are read as SRAM (type 1) and 7 to 9 as EEPROM (type 2) by both RAM
        ' handlers; indexes 0 and 1 make them return without doing anything.
        ComboBox_RAM_SIZE_TYPE.Items.Add("選択してください")
        ComboBox_RAM_SIZE_TYPE.Items.Add("RAMなし")
        ComboBox_RAM_SIZE_TYPE.Items.Add("SRAM   64Kbit [   8Kbyte]")
        ComboBox_RAM_SIZE_TYPE.Items.Add("SRAM  256Kbit [  32Kbyte]")
        ComboBox_RAM_SIZE_TYPE.Items.Add("SRAM    1Mbit [ 128Kbyte]")
        ComboBox_RAM_SIZE_TYPE.Items.Add("SRAM    2Mbit [ 256Kbyte]")
        ComboBox_RAM_SIZE_TYPE.Items.Add("SRAM    4Mbit [ 512Kbyte]")
        ComboBox_RAM_SIZE_TYPE.Items.Add("EEPROM  1Kbit [ 128 byte]")
        ComboBox_RAM_SIZE_TYPE.Items.Add("EEPROM  8Kbit [1024 byte]")
        ComboBox_RAM_SIZE_TYPE.Items.Add("EEPROM 16Kbit [2048 byte]")
        ComboBox_RAM_SIZE_TYPE.SelectedIndex = 0

        表示１６進文字列テーブル初期設定()
        表示文字列テーブル初期設定()

        カメレオンＵＳＢファームウエア読込()

        ' When the flag already shows an open device at load, the connection is closed and opened
        ' again so it starts fresh.
        If オープンＳＷ = 1 Then
            カメレオン切断_Click(sender, e)
            カメレオン接続_Click(sender, e)
        End If

    End Sub

    'アプリケーションを閉じる
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' The device is closed only if the connect handler opened it, and the flag is cleared so
        ' nothing later closes it twice.
        If オープンＳＷ = 1 Then
            DLL_USB_CLOSE(CUSB_HANDLE)
            オープンＳＷ = 0
        End If

    End Sub

    ''' <summary>
    ''' ReDim Preserve sets the resource bytes to exactly 4097: a shorter image is padded with zero
    ''' bytes and a longer one is cut.
    ''' </summary>
    Private Sub カメレオンＵＳＢファームウエア読込()
        Dim c() As Byte = My.Resources.GPFWF_WS
        ReDim Preserve c(4096)

        fw_bin = c
    End Sub

    ''' <summary>
    ''' Builds a five-byte key from the clock, opens the device with the firmware, and switches the
    ''' menus and the ROM info group to match the result. カメレオン初期設定 runs whether the open succeeded
    ''' or failed.
    ''' </summary>
    Private Sub カメレオン接続_Click(sender As Object, e As EventArgs) Handles PIC32接続_Menu.Click

        Dim logon(16) As Byte
        Dim time_txt As String
        ' "mmss" gives four digit characters, for example "0745" at 7 minutes 45 seconds, and each
        ' digit becomes one byte below.
        time_txt = Format(Now(), "mmss")

        LIST_MSG("カメレオンＵＳＢ接続中・・・少々お待ちください。")
        ' DoEvents lets the form paint the waiting message before the USB open call blocks the UI
        ' thread.
        Application.DoEvents()

        'ログオンキー生成
        logon(0) = CByte(Mid(time_txt, 1, 1))
        ' With "0745" the key becomes 0, 7, 4, 5 and then the zero byte; bytes 5 to 16 of the
        ' 17-byte array are already zero.
        logon(1) = CByte(Mid(time_txt, 2, 1))
        logon(2) = CByte(Mid(time_txt, 3, 1))
        logon(3) = CByte(Mid(time_txt, 4, 1))
        logon(4) = &H0

        'オープン
        CUSB_HANDLE = 0
        ' A return value of 0 counts as success. CUSB_HANDLE is reset first so that no earlier
        ' handle value is passed in.
        If DLL_USB_INIT(CUSB_HANDLE, fw_bin, logon) = 0 Then
            オープンＳＷ = 1
            PIC32接続_Menu.Enabled = False
            PIC32切断_Menu.Enabled = True
            GroupBox_ROM情報.Enabled = True
            最終行削除()
            LIST_MSG("カメレオンＵＳＢ吸い出し機を使用出来ます。")
            LIST_MSG("")
            LIST_MSG("スイッチをONにしてください。")
            LIST_MSG("")
        Else
            最終行削除()
            LIST_MSG("カメレオンＵＳＢ吸い出し機を使用出来ません。")
            LIST_MSG("")
        End If

        カメレオン初期設定()

    End Sub

    ''' <summary>
    ''' Disconnect is refused while no connection is open. After a successful close the UI returns
    ''' to its unconnected state: cleared labels, connect enabled, and every cartridge group
    ''' disabled.
    ''' </summary>
    Private Sub カメレオン切断_Click(sender As Object, e As EventArgs) Handles PIC32切断_Menu.Click

        If オープンＳＷ = 0 Then
            LIST_MSG("カメレオンＵＳＢ吸い出し機を終了出来ません。")
            LIST_MSG("")
            Exit Sub
        End If

        ' As with the open call, 0 from the close call means success. On failure the flag stays 1
        ' and the menus stay as they are.
        If DLL_USB_CLOSE(CUSB_HANDLE) = 0 Then
            オープンＳＷ = 0
            PIC32接続_Menu.Enabled = True
            PIC32切断_Menu.Enabled = False
            クリア()
            GroupBox_ROM情報.Enabled = False
            Button_ROM情報取得.Enabled = True
            Button_カートリッジ交換.Enabled = False
            GroupBox_ROM.Enabled = False
            GroupBox_RAM.Enabled = False
            LIST_MSG("カメレオンＵＳＢ吸い出し機を終了しました。")
            LIST_MSG("")
            LIST_MSG("スイッチをOFFにしてください。")
            LIST_MSG("")
        Else
            LIST_MSG("カメレオンＵＳＢ吸い出し機を終了出来ません。")
            LIST_MSG("")
        End If

    End Sub

    ''' <summary>
    ''' Opens the EEPROM write-speed settings as a modal dialog. The EEP低速, EEP中速 and EEP高速 settings
    ''' read in Button_RAM書込_Click are the values it serves.
    ''' </summary>
    Private Sub 保存設定ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 保存設定ToolStripMenuItem.Click

        Dim Form2 As EEP書込み設定 = New EEP書込み設定
        Form2.ShowDialog(Me)

    End Sub

    Private Sub ログクリアToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ログクリアToolStripMenuItem.Click
        'ログクリア
        ListView1.Items.Clear()
    End Sub

    ''' <summary>
    ''' Puts the form back into the state it had before a header read, so the ROM and RAM groups
    ''' stay locked until ROM情報取得 succeeds on the new cartridge. The steps are listed in blue.
    ''' </summary>
    Private Sub Button_カートリッジ交換_Click(sender As Object, e As EventArgs) Handles Button_カートリッジ交換.Click

        クリア()
        Button_ROM情報取得.Enabled = True
        Button_カートリッジ交換.Enabled = False
        GroupBox_ROM.Enabled = False
        GroupBox_RAM.Enabled = False
        LIST_MSG("①スイッチをOFFにします。")
        LIST_COLOR(Color.Blue)
        LIST_MSG("②カートリッジを抜き取ります。")
        LIST_COLOR(Color.Blue)
        LIST_MSG("③接点復活剤で端子を綺麗にします。")
        LIST_COLOR(Color.Blue)
        LIST_MSG("④カートリッジを差し込みます。")
        LIST_COLOR(Color.Blue)
        LIST_MSG("⑤スイッチをONにします。")
        LIST_COLOR(Color.Blue)
        LIST_MSG("⑥「ROM情報取得」をクリックします。")
        LIST_COLOR(Color.Blue)
        LIST_MSG("")
        ポート出力L()

    End Sub

    ''' <summary>
    ''' Resets every header label and CRC label and returns both combos to index 0. This blocks
    ''' dumps and RAM transfers until a header read or a manual choice sets the sizes again.
    ''' </summary>
    Public Sub クリア()
        WS_TITLE.Text = "----"
        WS_ROM_SIZE.Text = "----"
        WS_RAM_SIZE.Text = "----"
        WS_TYPE.Text = "----"
        Label_CRC_読込.Text = "--------"
        Label_CRC_書込.Text = "--------"
        ComboBox_ROM_SIZE.SelectedIndex = 0
        ComboBox_RAM_SIZE_TYPE.SelectedIndex = 0
        SAVE.Checked = True
        DUMP_DISP.Checked = False

    End Sub

    ''' <summary>
    ''' Reads the cartridge header into ReadData and fills the labels and combos from it. Both
    ''' groups are enabled even when a size is 不明, so the user can choose that size by hand.
    ''' </summary>
    Private Sub Button_ROM情報取得_Click(sender As Object, e As EventArgs) Handles Button_ROM情報取得.Click

        WS初期設定()
        WSMMC2003()
        WS_READ_ROM_HEAD()

        ' The byte 16 places from the end of ReadData must equal &HEA for the header to be
        ' accepted. Anything else leads to the cleaning and reinsertion instructions in red.
        If ReadData(ReadData.Length - 16) = &HEA Then
            ' WS_T_H_M returns an array whose element 0 is the title and element 3 the type text.
            ' The "モノクロ" type selects the .ws extension, and any other type selects .wsc.
            Dim W As Object() = WS_T_H_M()
            WS_TITLE.Text = CStr(W(0))
            WS_TYPE.Text = CStr(W(3))
            If WS_TYPE.Text = "モノクロ" Then
                RadioButton_拡張子WS.Checked = True
            Else
                RadioButton_拡張子WSC.Checked = True
            End If
            ' WS_ROMサイズ and WS_RAMサイズ each return a display text in element 0 and a combo index in
            ' element 1. That index feeds straight into the size tables in the dump and RAM
            ' handlers.
            Dim R_ As Object() = WS_ROMサイズ()
            WS_ROM_SIZE.Text = CStr(R_(0))
            ComboBox_ROM_SIZE.SelectedIndex = CInt(R_(1))
            Dim R2 As Object() = WS_RAMサイズ()
            WS_RAM_SIZE.Text = CStr(R2(0))
            ComboBox_RAM_SIZE_TYPE.SelectedIndex = CInt(R2(1))

            If R_(0) = "不明" OrElse R2(0) = "不明" Then
                If R_(0) = "不明" Then
                    LIST_MSG("ROMサイズが不明です。")
                    LIST_COLOR(Color.Red)
                    LIST_MSG("手動でサイズを設定してください。")
                    LIST_COLOR(Color.Red)
                    LIST_MSG("")
                End If
                If R2(0) = "不明" Then
                    LIST_MSG("RAMサイズが不明です。")
                    LIST_COLOR(Color.Red)
                    LIST_MSG("手動でサイズを設定してください。")
                    LIST_COLOR(Color.Red)
                    LIST_MSG("")
                End If
            Else
                LIST_MSG("ROM情報取得OK")
                LIST_MSG("")
            End If
            GroupBox_ROM.Enabled = True
            GroupBox_RAM.Enabled = True
            Button_ROM情報取得.Enabled = False
            Button_カートリッジ交換.Enabled = True

        Else
            LIST_MSG("ROM情報が取得できません。")
            LIST_COLOR(Color.Red)
            LIST_MSG("")
            LIST_MSG("①スイッチをOFFにします。")
            LIST_COLOR(Color.Red)
            LIST_MSG("②カートリッジを抜き取ります。")
            LIST_COLOR(Color.Red)
            LIST_MSG("③接点復活剤で端子を綺麗にします。")
            LIST_COLOR(Color.Red)
            LIST_MSG("④カートリッジを差し込みます。")
            LIST_COLOR(Color.Red)
            LIST_MSG("⑤スイッチをONにします。")
            LIST_COLOR(Color.Red)
            LIST_MSG("⑥「ROM情報取得」をクリックします。")
            LIST_COLOR(Color.Red)
            LIST_MSG("")
        End If

        ポート出力L()

    End Sub


    ''' <summary>
    ''' Dumps rom_size bytes into ReadData and checks them against the header checksum. The user can
    ''' then save them as .ws or .wsc, and the controls that could interrupt the dump stay disabled
    ''' until it ends.
    ''' </summary>
    Private Sub Button_ROM吸い出し_Click(sender As Object, e As EventArgs) Handles Button_ROM吸い出し.Click

        If ComboBox_ROM_SIZE.SelectedIndex = 0 Then Exit Sub
        Dim rom_size As Integer
        If ComboBox_ROM_SIZE.SelectedIndex = 1 Then
            ' Each branch turns megabits into bytes. For example, index 6 gives 1024*1024*24\8 =
            ' 3145728 bytes, which is the 3072 Kbyte shown in the item.
            rom_size = 1024 * 1024 \ 8 '1Mbit
        ElseIf ComboBox_ROM_SIZE.SelectedIndex = 2 Then
            rom_size = 1024 * 1024 * 2 \ 8 '2Mbit
        ElseIf ComboBox_ROM_SIZE.SelectedIndex = 3 Then
            rom_size = 1024 * 1024 * 4 \ 8 '4Mbit
        ElseIf ComboBox_ROM_SIZE.SelectedIndex = 4 Then
            rom_size = 1024 * 1024 * 8 \ 8 '8Mbit
        ElseIf ComboBox_ROM_SIZE.SelectedIndex = 5 Then
            rom_size = 1024 * 1024 * 16 \ 8 '16Mbit
        ElseIf ComboBox_ROM_SIZE.SelectedIndex = 6 Then
            rom_size = 1024 * 1024 * 24 \ 8 '24Mbit
        ElseIf ComboBox_ROM_SIZE.SelectedIndex = 7 Then
            rom_size = 1024 * 1024 * 32 \ 8 '32Mbit
        ElseIf ComboBox_ROM_SIZE.SelectedIndex = 8 Then
            rom_size = 1024 * 1024 * 48 \ 8 '48Mbit
        ElseIf ComboBox_ROM_SIZE.SelectedIndex = 9 Then
            rom_size = 1024 * 1024 * 64 \ 8 '64Mbit
        ElseIf ComboBox_ROM_SIZE.SelectedIndex = 10 Then
            rom_size = 1024 * 1024 * 128 \ 8 '128Mbit
        End If
        Button_ROM吸い出し.Enabled = False '吸い出し中は選択できない
        GroupBox_RAM.Enabled = False '吸い出し中は選択できない
        Button_カートリッジ交換.Enabled = False '吸い出し中は選択できない
        保存設定ToolStripMenuItem.Enabled = False
        PIC32切断_Menu.Enabled = False

        プログレスバー設定1(0, rom_size - 1)
        LIST_MSG("ROM：吸い出し開始")
        LIST_COLOR(Color.Blue)
        LIST_MSG("ROM：吸い出し中")
        ' DoEvents lets the log and the disabled controls repaint before the long dump blocks the
        ' UI thread.
        Application.DoEvents()
        WS初期設定()
        WSMMC2003()
        ' GPIO runs only when the WS_GPIO_L flag is set, after initialisation and before the ROM
        ' read.
        If WS_GPIO_L = True Then
            GPIO()
        End If
        WS_READ_ROM2(rom_size, 0, True)
        プログレスバー設定3()

        ' WS_サム判定 returns the calculated sum in element 0, the header sum in element 1 and whether
        ' they match in element 2; both sums are written to the log.
        Dim T_V_C As Object() = WS_サム判定()
        If T_V_C(2) = True Then
            LIST_MSG("ROM：吸い出し状況 [サムOK (CAL:" & T_V_C(0) & " / HEAD:" & T_V_C(1) & ")]")
        Else
            LIST_MSG("ROM：吸い出し状況 [サムNG (CAL:" & T_V_C(0) & " / HEAD:" & T_V_C(1) & ")]")
            LIST_COLOR(Color.Red)
        End If
        LIST_MSG("ROM：吸い出し完了")
        LIST_COLOR(Color.Blue)
        LIST_MSG("")

        Dim title_label As String = WS_TITLE.Text
        ' "不明" is not used as a file name; an empty title is passed to the save routine instead.
        If title_label = "不明" Then
            title_label = ""
        End If

        Dim filter_str As String
        If RadioButton_拡張子WS.Checked = True Then
            filter_str = "WSファイル|*.ws"
        Else
            filter_str = "WSCファイル|*.wsc"
        End If

        ' ANS defaults to Yes, so a matching checksum saves without asking.
        Dim ANS As Integer = MsgBoxResult.Yes
        If T_V_C(2) = False Then
            ANS = MsgBox("サム不一致です。" + vbCrLf + "保存しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation Or MsgBoxStyle.Critical, "サム不一致")
        End If
        If ANS = MsgBoxResult.Yes Then
            ファイル保存(ReadData, title_label, filter_str)
        End If

        Button_ROM吸い出し.Enabled = True
        GroupBox_RAM.Enabled = True
        Button_カートリッジ交換.Enabled = True
        保存設定ToolStripMenuItem.Enabled = True
        PIC32切断_Menu.Enabled = True

        ポート出力L()

    End Sub

    ''' <summary>
    ''' Reads save memory twice and compares the CRC32 of the two passes to catch an unstable read.
    ''' The second pass is the one left in ReadData, shown in the CRC label and saved when SAVE is
    ''' checked.
    ''' </summary>
    Private Sub Button_RAM読込_Click(sender As Object, e As EventArgs) Handles Button_RAM読込.Click

        Dim D(64) As Byte
        If ComboBox_RAM_SIZE_TYPE.SelectedIndex = 0 OrElse ComboBox_RAM_SIZE_TYPE.SelectedIndex = 1 Then Exit Sub
        Dim ram_size As Integer
        Dim type As Integer
        If ComboBox_RAM_SIZE_TYPE.SelectedIndex = 2 Then
            ' Bits become bytes. For example, index 3 gives 1024*256\8 = 32768 bytes, and index 7
            ' gives 1024\8 = 128 bytes of EEPROM.
            ram_size = 1024 * 64 \ 8 'SARM 64kbit
            type = 1
        ElseIf ComboBox_RAM_SIZE_TYPE.SelectedIndex = 3 Then
            ram_size = 1024 * 256 \ 8 'SARM 256kbit
            type = 1
        ElseIf ComboBox_RAM_SIZE_TYPE.SelectedIndex = 4 Then
            ram_size = 1024 * 1024 \ 8 'SARM 1Mbit
            type = 1
        ElseIf ComboBox_RAM_SIZE_TYPE.SelectedIndex = 5 Then
            ram_size = 1024 * 1024 * 2 \ 8 'SARM 2Mbit
            type = 1
        ElseIf ComboBox_RAM_SIZE_TYPE.SelectedIndex = 6 Then
            ram_size = 1024 * 1024 * 4 \ 8 'SARM 4Mbit
            type = 1
        ElseIf ComboBox_RAM_SIZE_TYPE.SelectedIndex = 7 Then
            ram_size = 1024 * 1 \ 8 'EEPROM 1Kbit
            type = 2
        ElseIf ComboBox_RAM_SIZE_TYPE.SelectedIndex = 8 Then
            ram_size = 1024 * 8 \ 8 'EEPROM 8Kbit
            type = 2
        ElseIf ComboBox_RAM_SIZE_TYPE.SelectedIndex = 9 Then
            ram_size = 1024 * 16 \ 8 'EEPROM 16Kbit
            type = 2
        End If

        Button_RAM読込.Enabled = False 'RAM読込中は選択できない
        Button_RAM書込.Enabled = False 'RAM読込中は選択できない
        GroupBox_ROM.Enabled = False 'RAM読込中は選択できない
        Button_カートリッジ交換.Enabled = False 'RAM読込中は選択できない
        保存設定ToolStripMenuItem.Enabled = False
        PIC32切断_Menu.Enabled = False

        プログレスバー設定1(0, ram_size * 2 - 1)
        LIST_MSG("RAM：読込開始")
        LIST_COLOR(Color.Blue)
        LIST_MSG("RAM：読込中(1回目)")
        Application.DoEvents()

        Dim A_Crc1 As String
        Dim A_Crc2 As String

        WS初期設定()
        WSMMC2003()
        If type = 1 Then
            SRAM_READ(ram_size, True)
            A_Crc1 = CRC計算(ReadData, 0, ReadData.Length - 1)
            LIST_MSG("RAM：読込中(2回目)")
            My.Application.DoEvents()
            SRAM_READ(ram_size, True)
            A_Crc2 = CRC計算(ReadData, 0, ReadData.Length - 1)
        Else
            ' EEPROM reads first call EEP_unprotect, then send a two-byte command of CMD_ウエイト and
            ' &H14 from the 65-byte buffer D. The write handler repeats this same sequence before
            ' it writes and again before it verifies.
            EEP_unprotect(ram_size)
            D(0) = CMD_ウエイト
            D(1) = &H14
            カメレオンコマンド書込(D, 2)
            WS_EEP_READ(ram_size)
            A_Crc1 = CRC計算(ReadData, 0, ReadData.Length - 1)
            LIST_MSG("RAM：読込中(2回目)")
            My.Application.DoEvents()
            WS_EEP_READ(ram_size)
            A_Crc2 = CRC計算(ReadData, 0, ReadData.Length - 1)
        End If
        プログレスバー設定3()

        ' The dump is shown only when DUMP_DISP is checked; クリア unchecks it.
        If DUMP_DISP.Checked = True Then
            ダンプ表示2(0, ram_size)
        End If

        Label_CRC_読込.Text = A_Crc2

        Dim CRC_ERROR_SW As Boolean
        If A_Crc1 = A_Crc2 Then
            LIST_MSG("RAM：読込状況 [読込OK 1回目と2回目のCRC32一致]")
            CRC_ERROR_SW = False
        Else
            LIST_MSG("RAM：読込状況 [読込NG 1回目と2回目のCRC32不一致]")
            LIST_COLOR(Color.Red)
            CRC_ERROR_SW = True
        End If
        LIST_MSG("RAM：読込完了")
        LIST_COLOR(Color.Blue)
        LIST_MSG("")

        If SAVE.Checked = True Then
            Dim ANS As Integer = MsgBoxResult.Yes
            ' With matching CRCs, ANS keeps its default of Yes and the data is saved without a
            ' prompt.
            If CRC_ERROR_SW = True Then
                ANS = MsgBox("CRC32不一致です。" + vbCrLf + "保存しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation Or MsgBoxStyle.Critical, "CRC32不一致")
            End If
            If ANS = MsgBoxResult.Yes Then
                Dim title_label As String = WS_TITLE.Text
                If title_label = "不明" Then
                    title_label = ""
                End If
                ファイル保存(ReadData, title_label, "savファイル|*.sav")
            End If
        End If

        Button_RAM読込.Enabled = True
        Button_RAM書込.Enabled = True
        GroupBox_ROM.Enabled = True
        Button_カートリッジ交換.Enabled = True
        保存設定ToolStripMenuItem.Enabled = True
        PIC32切断_Menu.Enabled = True

        ポート出力L()

    End Sub

    ''' <summary>
    ''' Loads a .sav file, fits it to the selected RAM size, writes it, and reads it back. The
    ''' operation succeeds only when the CRC32 of the read-back data equals the CRC32 of the data
    ''' that was written.
    ''' </summary>
    Private Sub Button_RAM書込_Click(sender As Object, e As EventArgs) Handles Button_RAM書込.Click


        Dim D(64) As Byte
        If ComboBox_RAM_SIZE_TYPE.SelectedIndex = 0 OrElse ComboBox_RAM_SIZE_TYPE.SelectedIndex = 1 Then Exit Sub
        Dim ram_size As Integer
        Dim type As Integer
        If ComboBox_RAM_SIZE_TYPE.SelectedIndex = 2 Then
            ram_size = 1024 * 64 \ 8 'SARM 64kbit
            type = 1
        ElseIf ComboBox_RAM_SIZE_TYPE.SelectedIndex = 3 Then
            ram_size = 1024 * 256 \ 8 'SARM 256kbit
            type = 1
        ElseIf ComboBox_RAM_SIZE_TYPE.SelectedIndex = 4 Then
            ram_size = 1024 * 1024 \ 8 'SARM 1Mbit
            type = 1
        ElseIf ComboBox_RAM_SIZE_TYPE.SelectedIndex = 5 Then
            ram_size = 1024 * 1024 * 2 \ 8 'SARM 2Mbit
            type = 1
        ElseIf ComboBox_RAM_SIZE_TYPE.SelectedIndex = 6 Then
            ram_size = 1024 * 1024 * 4 \ 8 'SARM 4Mbit
            type = 1
        ElseIf ComboBox_RAM_SIZE_TYPE.SelectedIndex = 7 Then
            ram_size = 1024 * 1 \ 8 'EEPROM 1Kbit
            type = 2
        ElseIf ComboBox_RAM_SIZE_TYPE.SelectedIndex = 8 Then
            ram_size = 1024 * 8 \ 8 'EEPROM 8Kbit
            type = 2
        ElseIf ComboBox_RAM_SIZE_TYPE.SelectedIndex = 9 Then
            ram_size = 1024 * 16 \ 8 'EEPROM 16Kbit
            type = 2
        End If

        Button_RAM読込.Enabled = False 'RAM書込中は選択できない
        Button_RAM書込.Enabled = False 'RAM書込中は選択できない
        GroupBox_ROM.Enabled = False 'RAM書込中は選択できない
        Button_カートリッジ交換.Enabled = False 'RAM書込中は選択できない
        保存設定ToolStripMenuItem.Enabled = False
        PIC32切断_Menu.Enabled = False

        ' When the open dialog reports False, every control disabled just above is enabled again
        ' before returning, so the form is not left locked.
        If ファイルを開く("savファイル|*.sav") = False Then
            Button_RAM読込.Enabled = True
            Button_RAM書込.Enabled = True
            GroupBox_ROM.Enabled = True
            Button_カートリッジ交換.Enabled = True
            保存設定ToolStripMenuItem.Enabled = True
            PIC32切断_Menu.Enabled = True
            Exit Sub
        End If

        ' ReDim Preserve fits WriteData to the chip size: a 32768-byte file bound for a 8192-byte
        ' SRAM keeps only its first 8192 bytes, and a short file is padded with zero bytes. The
        ' CRC is taken after this step, so it covers exactly what gets written.
        ReDim Preserve WriteData(ram_size - 1)
        Dim B_Crc As String = CRC計算(WriteData, 0, WriteData.Length - 1)

        Label_CRC_書込.Text = B_Crc

        プログレスバー設定1(0, ram_size * 2 - 1)
        LIST_MSG("RAM：書込開始")
        LIST_COLOR(Color.Blue)
        LIST_MSG("RAM：書込中")
        My.Application.DoEvents()
        Dim WP_TIME As Integer
        If type = 1 Then
            SRAM_WRITE_256BYTE(WriteData, ram_size)
            LIST_MSG("RAM：書込確認中")
            My.Application.DoEvents()
            WS初期設定()
            WSMMC2003()
            SRAM_READ(ram_size, False)
        Else
            WS初期設定()
            WSMMC2003()
            EEP_unprotect(ram_size)
            D(0) = CMD_ウエイト
            D(1) = &H14
            カメレオンコマンド書込(D, 2)
            ' The first setting that is True decides the value passed to EEP_WRITE: 4 for 低速, 2
            ' for 中速 and 1 for 高速. If none of them is True, WP_TIME stays 0.
            If My.Settings.EEP低速 = True Then
                WP_TIME = 4
            ElseIf My.Settings.EEP中速 = True Then
                WP_TIME = 2
            ElseIf My.Settings.EEP高速 = True Then
                WP_TIME = 1
            End If
            EEP_WRITE(WriteData, ram_size, WP_TIME)
            LIST_MSG("RAM：書込確認中")
            My.Application.DoEvents()
            ' Before the verifying read, the cartridge is initialised again and the EEPROM
            ' unprotect and command sequence is repeated, exactly as in the RAM read path.
            WS初期設定()
            WSMMC2003()
            EEP_unprotect(ram_size)
            D(0) = CMD_ウエイト
            D(1) = &H14
            カメレオンコマンド書込(D, 2)
            WS_EEP_READ(ram_size)
        End If
        プログレスバー設定3()

        ' ReadData now holds the read-back copy, and its CRC is compared with B_Crc of the written
        ' data.
        Dim A_Crc2 As String = CRC計算(ReadData, 0, ReadData.Length - 1)

        If A_Crc2 = B_Crc Then
            LIST_MSG("RAM：書込状況 [書込OK CRC32一致]")
        Else
            LIST_MSG("RAM：書込状況 [書込NG CRC32不一致]")
            LIST_COLOR(Color.Red)
        End If
        LIST_MSG("RAM：書込完了")
        LIST_COLOR(Color.Blue)
        LIST_MSG("")

        Button_RAM読込.Enabled = True
        Button_RAM書込.Enabled = True
        GroupBox_ROM.Enabled = True
        Button_カートリッジ交換.Enabled = True
        保存設定ToolStripMenuItem.Enabled = True
        PIC32切断_Menu.Enabled = True

        ポート出力L()

    End Sub

    ''' <summary>
    ''' Runs the header parse on a file instead of the cartridge. It fills ReadData and the
    ''' display and, as the ROM dump does, saves ReadData through the save dialog.
    ''' </summary>
    Private Sub ROM情報ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ROM情報ToolStripMenuItem.Click


        Dim FileToRead As String
        Dim TemporaryReadData() As Byte

        Dim OFD As New OpenFileDialog()

        OFD.FileName = ""
        OFD.InitialDirectory = ""
        OFD.Filter = ""
        OFD.FilterIndex = 1
        OFD.Title = ""
        OFD.RestoreDirectory = True
        OFD.CheckFileExists = True
        OFD.CheckPathExists = True

        ' The empty filter lists every file type. Nothing happens if the dialog is cancelled.
        If OFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
            FileToRead = OFD.FileName

            Dim bs As FileStream
            Dim br As BinaryReader
            bs = New FileStream(FileToRead, FileMode.Open, FileAccess.Read)
            ' An empty file gives an empty array; a file shorter than the 16-byte header gets the
            ' guidance below.
            ' A file over 2 GB overflows CInt.
            ReDim TemporaryReadData(CInt(bs.Length - 1))
            br = New BinaryReader(bs)
            br.Read(TemporaryReadData, 0, TemporaryReadData.Length)
            br.Close()
            bs.Close()

            ReadData = TemporaryReadData

            ' AndAlso stops the check when the file is shorter than 16 bytes, so the index never
            ' goes negative.
            If ReadData.Length >= 16 AndAlso ReadData(ReadData.Length - 16) = &HEA Then
                Dim W As Object() = WS_T_H_M()
                WS_TITLE.Text = CStr(W(0))
                WS_TYPE.Text = CStr(W(3))
                If WS_TYPE.Text = "モノクロ" Then
                    RadioButton_拡張子WS.Checked = True
                Else
                    RadioButton_拡張子WSC.Checked = True
                End If
                Dim R_ As Object() = WS_ROMサイズ()
                WS_ROM_SIZE.Text = CStr(R_(0))
                ComboBox_ROM_SIZE.SelectedIndex = CInt(R_(1))
                Dim R2 As Object() = WS_RAMサイズ()
                WS_RAM_SIZE.Text = CStr(R2(0))
                ComboBox_RAM_SIZE_TYPE.SelectedIndex = CInt(R2(1))

                ' An unreadable title ends the handler after the guidance messages, before any
                ' control is enabled. A save below therefore never uses "不明" as the title.
                If W(0) = "不明" Then
                    LIST_MSG("①「カートリッジ交換」ボタンを押してカートリッジを抜いてください。")
                    LIST_MSG("②接点復活剤で端子を綺麗にしてください。")
                    LIST_MSG("③再度、「ROM情報取得」ボタンを押してください。")
                    LIST_MSG("※何度も不明になる場合は手動でサイズ等を設定してください。")
                    LIST_MSG("")
                    Exit Sub
                End If

                GroupBox_ROM.Enabled = True
                GroupBox_RAM.Enabled = True
                Button_ROM情報取得.Enabled = False
                Button_カートリッジ交換.Enabled = True
                LIST_MSG("ROM情報取得OK")
                LIST_MSG("")

                Dim T_V_C As Object() = WS_サム判定()
                If T_V_C(2) = True Then
                    LIST_MSG("ROM：サムOK [CAL:" & T_V_C(0) & " / HEAD:" & T_V_C(1) & "]")
                Else
                    LIST_MSG("ROM：サムNG [CAL:" & T_V_C(0) & " / HEAD:" & T_V_C(1) & "]")
                    LIST_COLOR(Color.Red)
                End If
                プログレスバー設定3()
                LIST_MSG("ROM：吸い出し完了")
                LIST_MSG("")

                Dim ANS As Integer = MsgBoxResult.Yes
                If T_V_C(2) = False Then
                    ANS = MsgBox("サム不一致です。" + vbCrLf + "保存しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation Or MsgBoxStyle.Critical, "サム不一致")
                End If
                If ANS = MsgBoxResult.Yes Then
                    ' Unlike the dump handler, this save passes the header title as it stands, and
                    ' logs 保存完了 only when ファイル保存 returns True.
                    If ファイル保存(ReadData, CStr(W(0)), If(RadioButton_拡張子WS.Checked, "WSファイル|*.ws", "WSCファイル|*.wsc")) Then LIST_MSG("ROM：保存完了")
                End If

                Button_ROM吸い出し.Enabled = True
                GroupBox_RAM.Enabled = True

            Else
                LIST_MSG("ROM情報が取得できません。")
                LIST_MSG("①カートリッジを抜いて接点復活剤で端子を綺麗にしてください。")
                LIST_MSG("②再度、「ROM情報取得」ボタンを押してください。")
                LIST_MSG("")
            End If
        End If

    End Sub

End Class
