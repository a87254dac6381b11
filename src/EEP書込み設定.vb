''' <summary>
''' Shows and stores two separate speed choices, one for ROM I/O and one for EEP writing, each kept
''' in My.Settings as three Boolean flags. Load turns the flags into one checked radio button per
''' group, and closing writes the checked buttons back to the flags.
''' </summary>
Public Class EEP書込み設定
    ''' <summary>
    ''' The first True flag in low, medium, high order wins, so if several are set the slower one is
    ''' shown; if none is True, this code checks no button in that group.
    ''' </summary>
    Private Sub EEP書込み設定_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'ROMIO設定
        If My.Settings.ROM低速 = True Then
            RadioButton_ROM低速.Checked = True
        ElseIf My.Settings.ROM中速 = True Then
            RadioButton_ROM中速.Checked = True
        ElseIf My.Settings.ROM高速 = True Then
            RadioButton_ROM高速.Checked = True
        End If

        'EEP書込み設定
        If My.Settings.EEP低速 = True Then
            RadioButton_EEP低速.Checked = True
        ElseIf My.Settings.EEP中速 = True Then
            RadioButton_EEP中速.Checked = True
        ElseIf My.Settings.EEP高速 = True Then
            RadioButton_EEP高速.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Each group is written as exactly one True flag, which keeps the one-of-three rule Load
    ''' relies on. A group with no button checked keeps its old flags.
    ''' </summary>
    Private Sub EEP書込み設定_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        'ROMIO設定
        If RadioButton_ROM低速.Checked = True Then
            My.Settings.ROM低速 = True
            My.Settings.ROM中速 = False
            My.Settings.ROM高速 = False
        ElseIf RadioButton_ROM中速.Checked = True Then
            My.Settings.ROM低速 = False
            My.Settings.ROM中速 = True
            My.Settings.ROM高速 = False
        ElseIf RadioButton_ROM高速.Checked = True Then
            My.Settings.ROM低速 = False
            My.Settings.ROM中速 = False
            My.Settings.ROM高速 = True
        End If

        'EEP書込み設定
        If RadioButton_EEP低速.Checked = True Then
            My.Settings.EEP低速 = True
            My.Settings.EEP中速 = False
            My.Settings.EEP高速 = False
        ElseIf RadioButton_EEP中速.Checked = True Then
            My.Settings.EEP低速 = False
            My.Settings.EEP中速 = True
            My.Settings.EEP高速 = False
        ElseIf RadioButton_EEP高速.Checked = True Then
            My.Settings.EEP低速 = False
            My.Settings.EEP中速 = False
            My.Settings.EEP高速 = True
        End If

    End Sub
End Class
