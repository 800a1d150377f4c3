''' <summary>
''' Form that writes a hex value from 0 to FFFF to the device whose ID it shows on load. A failed
''' write closes that device, so the creating code must set DevId16o before Load.
''' </summary>
Public Class INS16O
    ''' <summary>
    ''' Set by the creating code before Load, which copies it into ID16o for every driver call.
    ''' </summary>
    Public DevId16o As Int16
    Dim ID16o As Int16

    Private Sub INS16O_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Label3.Text = Hex(DevId16o)
        ID16o = DevId16o
    End Sub

    Private Sub WRITEbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WRITEbtn.Click
        Dim vstr As String, Dat As Integer

        vstr = InputBox("出力値を入力してください(HEX)", "Data Write", "0")
        If vstr.Length > 0 Then
            ' Parsed as hex, so "1F" gives 31. "10000" fails the upper bound, and "FFFFFFFF"
            ' parses as -1 and fails the lower bound.
            If Integer.TryParse(vstr, Globalization.NumberStyles.HexNumber, Nothing, Dat) And Dat >= 0 And Dat <= &HFFFF Then
                ' A true result counts as failure.
                If Tusbins16o_Write(ID16o, Dat) Then
                    MsgBox("DLL関数の実行に失敗しました。デバイスをクローズします。")
                    Tusbins16o_Device_Close(ID16o)
                End If
            Else
                MsgBox("データの範囲は0～FFFF(HEX)です。")
            End If
        End If
    End Sub
End Class
