' One test for each thing the program offers, through Form1 as the program starts it, with the device
' stand-in holding a cartridge image made here.
Imports WS吸い出し2_カメレオン.My

Public Class 起動と接続
    Inherits 画面試験

    <Fact>
    Public Sub 起動すると両方のサイズ一覧が埋まり先頭が選ばれる()
        起動(Nothing)
        ' WS_ROMサイズ gives index code+1 for the 10 ROM size names and 0 for an unknown code, so the
        ' list holds 11 entries. WS_RAMサイズ gives indices 0 to 9, so its list holds 10.
        Assert.Equal(11, f.ComboBox_ROM_SIZE.Items.Count)
        Assert.Equal(10, f.ComboBox_RAM_SIZE_TYPE.Items.Count)
        Assert.Equal(0, f.ComboBox_ROM_SIZE.SelectedIndex)
        Assert.Equal(0, f.ComboBox_RAM_SIZE_TYPE.SelectedIndex)
        Assert.NotNull(Resources.GPFWF_WS)
    End Sub

    <Fact>
    Public Sub 同じ名前のプロセスが動いていれば多重起動を断り閉じる()
        ' A copy of sleep that carries this process's name stands for another running copy.
        Dim copy As String = IO.Path.Combine(カートリッジ.一時フォルダ(), Process.GetCurrentProcess.ProcessName)
        ' The duplicate check goes by process name, so any program copied under this name counts
        ' as another running copy. The sleep of 60 seconds keeps it alive long enough to be seen.
        IO.File.Copy("/bin/sleep", copy)
        Using other As Process = Process.Start(copy, "60")
            Try
                Dim text As String = Nothing
                Dim a = 押す(Sub() 起動(Nothing),
                           Sub(d)
                               ' Mono's message box keeps its text in this field.
                               text = CStr(d.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(d))
                               d.DialogResult = DialogResult.OK
                           End Sub)
                Assert.Equal({"SFメモリ書換"}, a.Captions)
                Assert.Equal("多重起動はできません。", text)
                Assert.False(f.Visible)
                Assert.Empty(f.ComboBox_ROM_SIZE.Items)
                ' The refused start never opens the device, so the open flag stays 0.
                Assert.Equal(0, オープンＳＷ)
            Finally
                ' Killing the copy in Finally keeps it from outliving a failed assertion and from
                ' tripping the duplicate check in later tests.
                other.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub 接続すると使用出来て装置がなければ使用出来ない()
        接続(カートリッジ.作る(&H20000, 0, 1))
        Assert.Contains("カメレオンＵＳＢ吸い出し機を使用出来ます。", ログ())
        Assert.DoesNotContain("カメレオンＵＳＢ接続中・・・少々お待ちください。", ログ())
        Assert.True(f.GroupBox_ROM情報.Enabled)
        Assert.False(f.PIC32接続_Menu.Enabled)
        ' The form is closed before the second connect so that the two runs do not share one form.
        f.Close()

        接続(Nothing)
        ' With Nothing the environment variable is unset, so DLL_USB_INIT returns 1 and the
        ' program reports the reader as unusable.
        Assert.Contains("カメレオンＵＳＢ吸い出し機を使用出来ません。", ログ())
        Assert.False(f.GroupBox_ROM情報.Enabled)
        Assert.Equal(0, オープンＳＷ)
    End Sub

    <Fact>
    Public Sub 切断すると画面が戻り終了しました()
        情報取得(カートリッジ.作る(&H20000, 0, 1))
        f.PIC32切断_Menu.PerformClick()
        Assert.Contains("カメレオンＵＳＢ吸い出し機を終了しました。", ログ())
        Assert.Equal("----", f.WS_TITLE.Text)
        Assert.Equal(0, f.ComboBox_ROM_SIZE.SelectedIndex)
        Assert.False(f.GroupBox_ROM情報.Enabled)
        Assert.False(f.GroupBox_ROM.Enabled)
        Assert.True(f.PIC32接続_Menu.Enabled)
        Assert.Equal(0, オープンＳＷ)
    End Sub

    <Fact>
    Public Sub 閉じると開いた接続が閉じる()
        接続(カートリッジ.作る(&H20000, 0, 1))
        Dim handle As Integer = CUSB_HANDLE
        f.Close()
        Assert.Equal(0, オープンＳＷ)
        ' The handle is no longer open: the stand-in refuses a second close.
        Assert.Equal(1, DLL_USB_CLOSE(handle))
    End Sub

    <Fact>
    Public Sub ログクリアでログが空になる()
        接続(Nothing)
        Assert.NotEmpty(ログ())
        f.ログクリアToolStripMenuItem.PerformClick()
        Assert.Empty(ログ())
    End Sub

End Class

Public Class 設定
    Inherits 画面試験

    <Fact>
    Public Sub 選んだ速度は再起動後も残る()
        起動(Nothing)
        Try
            Dim a = 押す(AddressOf f.保存設定ToolStripMenuItem.PerformClick,
                       Sub(d)
                           Dim s As EEP書込み設定 = CType(d, EEP書込み設定)
                           ' Choosing the slow ROM speed makes the next WS_READ_ROM2 send a wait
                           ' of 8.
                           s.RadioButton_ROM低速.Checked = True
                           s.RadioButton_EEP高速.Checked = True
                           s.Close()
                       End Sub)
            Assert.Equal("設定", a.Captions.Single)
            ' Saving and then building a new MySettings reads the stored values back rather than
            ' the ones held in memory.
            MySettings.Default.Save()
            ' A new MySettings reads what was saved, as the next start does.
            Dim restarted As New MySettings()
            Assert.True(restarted.ROM低速)
            Assert.False(restarted.ROM中速)
            Assert.True(restarted.EEP高速)
            Assert.False(restarted.EEP中速)
        Finally
            ' Resetting and saving in Finally gives the following tests the default speeds again.
            MySettings.Default.Reset()
            MySettings.Default.Save()
        End Try
    End Sub

End Class

Public Class ROM
    Inherits 画面試験

    <Fact>
    Public Sub ROM情報はヘッダのサイズとタイプを示す()
        情報取得(カートリッジ.作る(&H20000, 0, 1))
        Assert.Equal("1Mbit", f.WS_ROM_SIZE.Text)
        Assert.Equal("SRAM 64Kbit", f.WS_RAM_SIZE.Text)
        Assert.Equal("モノクロ", f.WS_TYPE.Text)
        ' With no matching maker and game line in WS_TITLE.txt, WS_T_H_M keeps the default title.
        Assert.Equal("不明", f.WS_TITLE.Text)
        Assert.True(f.RadioButton_拡張子WS.Checked)
        Assert.Equal(1, f.ComboBox_ROM_SIZE.SelectedIndex)
        Assert.Equal(2, f.ComboBox_RAM_SIZE_TYPE.SelectedIndex)
        Assert.Contains("ROM情報取得OK", ログ())
        Assert.True(f.GroupBox_ROM.Enabled)
        Assert.True(f.GroupBox_RAM.Enabled)
        f.Close()

        情報取得(カートリッジ.作る(&H20000, 0, &H50, color:=1))
        Assert.Equal("カラー", f.WS_TYPE.Text)
        Assert.True(f.RadioButton_拡張子WSC.Checked)
        Assert.Equal("EEPROM 8Kbit", f.WS_RAM_SIZE.Text)
        Assert.Equal(8, f.ComboBox_RAM_SIZE_TYPE.SelectedIndex)
    End Sub

    <Fact>
    Public Sub カートリッジがなければ赤い案内()
        情報取得(IO.Path.Combine(カートリッジ.一時フォルダ(), "none.ws"))
        Assert.Equal(Drawing.Color.Red, 色("ROM情報が取得できません。"))
        Assert.False(f.GroupBox_ROM.Enabled)
        Assert.True(f.Button_ROM情報取得.Enabled)
    End Sub

    <Fact>
    Public Sub 不明なサイズコードは手動設定を求める()
        情報取得(カートリッジ.作る(&H20000, &HF, 1))
        Assert.Equal("不明", f.WS_ROM_SIZE.Text)
        Assert.Equal(0, f.ComboBox_ROM_SIZE.SelectedIndex)
        Assert.Equal(Drawing.Color.Red, 色("ROMサイズが不明です。"))
        Assert.Contains("手動でサイズを設定してください。", ログ())
        Assert.DoesNotContain("ROM情報取得OK", ログ())
        Assert.True(f.GroupBox_ROM.Enabled)
    End Sub

    <Fact>
    Public Sub カートリッジ交換で情報が消え手順が青で示され線が下がる()
        情報取得(カートリッジ.作る(&H20000, 0, 1))
        ' Clearing the log first means the count of blue lines covers only the lines from the
        ' cartridge change.
        f.ListView1.Items.Clear()
        f.Button_カートリッジ交換.PerformClick()
        Assert.Equal("----", f.WS_ROM_SIZE.Text)
        Assert.Equal(0, f.ComboBox_RAM_SIZE_TYPE.SelectedIndex)
        Assert.Equal(6, f.ListView1.Items.Cast(Of ListViewItem).Count(Function(i) i.ForeColor = Drawing.Color.Blue))
        Assert.True(f.Button_ROM情報取得.Enabled)
        Assert.False(f.GroupBox_ROM.Enabled)
        Assert.False(f.GroupBox_RAM.Enabled)
        ' The cartridge lines are low: the header no longer reads.
        WS_READ_ROM_HEAD()
        Assert.Equal(0, ReadData(0))
    End Sub

    <Fact>
    Public Sub ROM吸い出しで画像と同じファイルが保存されサムOK()
        ' A 2Mbit image (code 1) spans 4 banks. WS_READ_ROM2 selects banks FCh to FFh, and ROMバイト
        ' maps bank FCh offset 0 to (FC0000h − 1000000h) mod 40000h = 0, which is the image's
        ' first byte.
        Dim image As String = カートリッジ.作る(&H40000, 2 - 1, 0)
        情報取得(image)
        Dim saved As String = IO.Path.Combine(カートリッジ.一時フォルダ(), "dump.ws")
        Dim a = 押す(AddressOf f.Button_ROM吸い出し.PerformClick, ダイアログ応答.ファイル(saved))
        Assert.Equal(IO.File.ReadAllBytes(image), IO.File.ReadAllBytes(saved))
        Assert.Contains(ログ(), Function(l) l.StartsWith("ROM：吸い出し状況 [サムOK"))
        Assert.Equal(0, a.Unexpected)
    End Sub

    <Fact>
    Public Sub サム不一致は保存の前に尋ねる()
        ' sumOK:=False makes the header word differ from the 16-bit sum, so WS_サム判定 reports a
        ' mismatch and the program asks before saving.
        Dim image As String = カートリッジ.作る(&H20000, 0, 0, sumOK:=False)
        情報取得(image)
        Dim saved As String = IO.Path.Combine(カートリッジ.一時フォルダ(), "dump.ws")
        Dim a = 押す(AddressOf f.Button_ROM吸い出し.PerformClick, ダイアログ応答.押す(DialogResult.Yes), ダイアログ応答.ファイル(saved))
        Assert.Equal("サム不一致", a.Captions(0))
        Assert.Equal(IO.File.ReadAllBytes(image), IO.File.ReadAllBytes(saved))
        Assert.Contains(ログ(), Function(l) l.StartsWith("ROM：吸い出し状況 [サムNG"))

        ' The dump from the first run is deleted so that its absence after No shows nothing was
        ' saved.
        IO.File.Delete(saved)
        a = 押す(AddressOf f.Button_ROM吸い出し.PerformClick, ダイアログ応答.押す(DialogResult.No))
        Assert.Equal(0, a.Unexpected)
        Assert.False(IO.File.Exists(saved))
        Assert.True(f.Button_ROM吸い出し.Enabled)
    End Sub

    <Fact>
    Public Sub デバッグのROM情報はファイルのヘッダとサムを示す()
        Dim table As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WS_TITLE.txt")
        Dim kept As String = IO.File.ReadAllText(table)
        Try
            ' The appended line is expected to match the maker and game IDs in the made image.
            ' WS_T_H_M compares them as two upper-case hex digits each.
            IO.File.AppendAllText(table, "31" & vbTab & "42" & vbTab & "試験カートリッジ" & vbLf)
            Dim rom As String = カートリッジ.作る(&H20000, 0, &H20, color:=1)
            起動(Nothing)
            ' ToolStripItem.PerformClick does nothing on an item that is hidden or disabled, so
            ' the test shows and enables the menu itself.
            f.ファイルToolStripMenuItem.Visible = True
            f.ROM情報ToolStripMenuItem.Enabled = True
            Dim saved As String = IO.Path.Combine(カートリッジ.一時フォルダ(), "saved.wsc")
            Dim a = 押す(AddressOf f.ROM情報ToolStripMenuItem.PerformClick, ダイアログ応答.ファイル(rom), ダイアログ応答.ファイル(saved))
            Assert.Equal(0, a.Unexpected)
            Assert.Equal("試験カートリッジ", f.WS_TITLE.Text)
            Assert.Equal("EEPROM 16Kbit", f.WS_RAM_SIZE.Text)
            Assert.Contains(ログ(), Function(l) l.StartsWith("ROM：サムOK"))
            Assert.Contains("ROM：保存完了", ログ())
            Assert.True(f.Button_ROM吸い出し.Enabled)
        Finally
            ' Restoring the table text in Finally keeps the added title out of later tests.
            IO.File.WriteAllText(table, kept)
        End Try
    End Sub

End Class

Public Class RAM
    Inherits 画面試験

    <Fact>
    Public Sub SRAM読込は2回のCRCが一致し保存がSRAMと同じ()
        Dim image As String = カートリッジ.作る(&H20000, 0, 3)
        Dim sram() As Byte = カートリッジ.乱数(&H20000, 7)
        IO.File.WriteAllBytes(image & ".ram", sram)
        情報取得(image)
        Dim saved As String = IO.Path.Combine(カートリッジ.一時フォルダ(), "save.sav")
        Dim a = 押す(AddressOf f.Button_RAM読込.PerformClick, ダイアログ応答.ファイル(saved))
        Assert.Equal(sram, IO.File.ReadAllBytes(saved))
        Assert.Contains("RAM：読込状況 [読込OK 1回目と2回目のCRC32一致]", ログ())
        ' The label is expected to show the CRC of the whole SRAM as CRC計算 formats it, which is 8
        ' upper-case hex digits.
        Assert.Equal(CRC計算(sram, 0, sram.Length - 1), f.Label_CRC_読込.Text)
    End Sub

    <Fact>
    Public Sub EEPROM読込はダンプを示し保存なしならファイルを作らない()
        Dim image As String = カートリッジ.作る(&H20000, 0, &H20)
        ' Save code &H20 is the 16Kbit EEPROM of 2048 bytes. These bytes preload its ".ram" file,
        ' and WS_EEP_READ reads them back one word at a time.
        Dim eeprom() As Byte = カートリッジ.乱数(2048, 9)
        IO.File.WriteAllBytes(image & ".ram", eeprom)
        情報取得(image)
        f.DUMP_DISP.Checked = True
        f.SAVE.Checked = False
        Dim a = 押す(AddressOf f.Button_RAM読込.PerformClick)
        Assert.Equal(0, a.Unexpected)
        Assert.Equal(eeprom, ReadData)
        Assert.Contains("RAM：読込状況 [読込OK 1回目と2回目のCRC32一致]", ログ())
        ' ダンプ表示2 writes each byte as two hex digits plus a space, then ": ". So the first line
        ' begins with the address, " : ", the bytes joined by spaces, and then " : ".
        Dim first As String = "000000 : " & String.Join(" ", eeprom.Take(16).Select(Function(b) b.ToString("X2"))) & " : "
        Assert.Contains(ログ(), Function(l) l.StartsWith(first))
        ' 2048 bytes dump as 128 lines of 16, from 000000 to 0007F0. No line reaches 000800.
        Assert.Contains(ログ(), Function(l) l.StartsWith("0007F0 : "))
        Assert.DoesNotContain(ログ(), Function(l) l.StartsWith("000800 : "))
    End Sub

    <Fact>
    Public Sub CRC32は標準の検査値になる()
        ' "CBF43926" is the well-known CRC-32 check value for "123456789". With last = -1 the loop
        ' never runs, and Not FFFFFFFFh gives "00000000".
        Assert.Equal("CBF43926", CRC計算(Text.Encoding.ASCII.GetBytes("123456789"), 0, 8))
        Assert.Equal("00000000", CRC計算(New Byte() {}, 0, -1))
    End Sub

    <Theory>
    <InlineData(1, &H2000)>
    <InlineData(&H10, 128)>
    Public Sub 書込は書込OKで再起動後の読込が同じ(saveCode As Byte, size As Integer)
        Dim image As String = カートリッジ.作る(&H20000, 0, saveCode)
        Dim data() As Byte = カートリッジ.乱数(size, 11)
        Dim sav As String = IO.Path.Combine(カートリッジ.一時フォルダ(), "in.sav")
        IO.File.WriteAllBytes(sav, data)
        情報取得(image)
        Dim a = 押す(AddressOf f.Button_RAM書込.PerformClick, ダイアログ応答.ファイル(sav))
        Assert.Contains("RAM：書込状況 [書込OK CRC32一致]", ログ())
        Assert.Equal(CRC計算(data, 0, size - 1), f.Label_CRC_書込.Text)
        ' Closing and fetching again runs DLL_USB_INIT afresh, which reloads the save memory from
        ' the ".ram" file. The read therefore checks what 保存 stored.
        f.Close()

        情報取得(image)
        f.SAVE.Checked = False
        押す(AddressOf f.Button_RAM読込.PerformClick)
        Assert.Equal(data, ReadData)
    End Sub

    <Fact>
    Public Sub 書込の取消でボタンが戻る()
        情報取得(カートリッジ.作る(&H20000, 0, 1))
        Dim a = 押す(AddressOf f.Button_RAM書込.PerformClick, ダイアログ応答.押す(DialogResult.Cancel))
        ' Cancel ends the write at the open dialog, so no other dialog follows.
        Assert.Single(a.Captions)
        Assert.DoesNotContain("RAM：書込開始", ログ())
        Assert.True(f.Button_RAM読込.Enabled)
        Assert.True(f.Button_RAM書込.Enabled)
        Assert.True(f.GroupBox_ROM.Enabled)
        Assert.True(f.Button_カートリッジ交換.Enabled)
        Assert.True(f.保存設定ToolStripMenuItem.Enabled)
        Assert.True(f.PIC32切断_Menu.Enabled)
    End Sub

End Class
