' Helpers of the tests: cartridge images, the main window driven as a user drives it, and the
' answers to the dialogs it opens.

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module カートリッジ

    ' A ROM image of size bytes of random data with a WS header, in a folder of its own.
    Function 作る(size As Integer, romCode As Byte, saveCode As Byte, Optional color As Byte = 0,
                 Optional sumOK As Boolean = True, Optional maker As Byte = &H31, Optional game As Byte = &H42) As String
        Dim rom(size - 1) As Byte
        Call New Random(size + saveCode).NextBytes(rom)
        Dim h As Integer = size - 16
        Dim header() As Byte = {&HEA, 0, 0, 0, &HF0, 0, maker, color, game, 0, romCode, saveCode, 4, 0}
        Array.Copy(header, 0, rom, h, header.Length)
        Dim sum As Integer = 0
        For i As Integer = 0 To size - 3
            sum += rom(i)
        Next
        sum = (sum And &HFFFF) Xor If(sumOK, 0, 1)
        rom(size - 2) = CByte(sum And &HFF)
        rom(size - 1) = CByte(sum >> 8)
        Dim folder As String = 一時フォルダ()
        Dim path As String = IO.Path.Combine(folder, "cart.ws")
        IO.File.WriteAllBytes(path, rom)
        Return path
    End Function

    Function 一時フォルダ() As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath, "ws2-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Return folder
    End Function

    Function 乱数(size As Integer, seed As Integer) As Byte()
        Dim data(size - 1) As Byte
        Call New Random(seed).NextBytes(data)
        Return data
    End Function

End Module

' Answers the modal dialogs that the program opens next, in order, from a timer that ticks in
' their modal loops. A dialog that no answer fits is cancelled and counted.
Friend Class ダイアログ応答
    Implements IDisposable

    Private ReadOnly answers As Queue(Of Action(Of Form))
    Private ReadOnly handled As New HashSet(Of Form)
    Private WithEvents timer As New Timer With {.Interval = 50}
    Public ReadOnly Captions As New List(Of String)
    Public Unexpected As Integer

    Sub New(ParamArray actions() As Action(Of Form))
        answers = New Queue(Of Action(Of Form))(actions)
        timer.Start()
    End Sub

    Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
            If f.Modal AndAlso f.Visible AndAlso handled.Add(f) Then
                Captions.Add(f.Text)
                Try
                    answers.Dequeue()(f)
                Catch
                    ' No answer left, or not the dialog that the answer was for.
                    Unexpected += 1
                    f.DialogResult = DialogResult.Cancel
                End Try
            End If
        Next
    End Sub

    ' Types path as the file name and accepts the file dialog.
    Shared Function ファイル(path As String) As Action(Of Form)
        Return Sub(f)
                   Dim name As ComboBox = 子(f).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                   name.Text = path
                   CType(f.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    Shared Function 押す(result As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = result
    End Function

    Shared Function 子(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(子(x)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub

End Class

' The main window as the program starts it, with the device stand-in holding image.
Public MustInherit Class 画面試験
    Implements IDisposable

    Protected f As Form1

    Protected Sub 起動(image As String)
        Environment.SetEnvironmentVariable("CUSB_CARTRIDGE", image)
        f = WS吸い出し2_カメレオン.My.MyProject.Forms.Form1
        f.Show()
        Application.DoEvents()
    End Sub

    Protected Sub 接続(image As String)
        起動(image)
        f.PIC32接続_Menu.PerformClick()
    End Sub

    Protected Sub 情報取得(image As String)
        接続(image)
        f.Button_ROM情報取得.PerformClick()
    End Sub

    ' Clicks while the answers given handle the dialogs that the click opens.
    Friend Function 押す(click As Action, ParamArray answers() As Action(Of Form)) As ダイアログ応答
        Using a As New ダイアログ応答(answers)
            click()
            Return a
        End Using
    End Function

    Protected Function ログ() As String()
        Return f.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray
    End Function

    Protected Function 色(text As String) As Drawing.Color
        Return f.ListView1.Items.Cast(Of ListViewItem).Last(Function(i) i.Text = text).ForeColor
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If f IsNot Nothing Then f.Close()
        Environment.SetEnvironmentVariable("CUSB_CARTRIDGE", Nothing)
    End Sub

End Class
