''' <summary>
''' Gives one 16-input unit its own panel. Load shows the unit's number in hex and keeps it in
''' ID16i. Each button passes that number to a Tusbins16i driver call: Button1 asks for an edge mask
''' and a detection time, Button2 shows the edges read back, and READbtn shows the current inputs. A
''' true result from any of these calls counts as failure, which shows the failure message and
''' closes the unit.
''' </summary>
Public Class INS16I
    ''' <summary>
    ''' Set by the creating code before Load, which copies it into ID16i for every driver call.
    ''' </summary>
    Public DevId16i As Int16
    Dim ID16i As Int16

    Private Sub INS16I_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Label3.Text = Hex(DevId16i)
        ID16i = DevId16i
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim vstr As String, Dat As Integer, Time As Integer

        ' Cancel returns an empty string, so a blank entry does nothing.
        vstr = InputBox("エッジの立上り、立下りを入力してください" & vbCrLf & "ビットイメージ(HEX)", "EdgeSet", "0")
        If vstr.Length > 0 Then
            ' A hex parse of eight digits such as FFFFFFFF yields -1, so the lower bound is needed
            ' too, and 10000 gives 65536 and fails the upper one. The tests expect mask FF00 to
            ' report rises on bits 8 to 15 and falls on bits 0 to 7.
            If Integer.TryParse(vstr, Globalization.NumberStyles.HexNumber, Nothing, Dat) And Dat >= 0 And Dat <= &HFFFF Then
                vstr = InputBox("エッジの検出タイミングを入力してください" & vbCrLf & "00～FF  [設定値 + 1]mS", "EdgeSet", "0")
                If vstr.Length > 0 Then
                    If Integer.TryParse(vstr, Globalization.NumberStyles.HexNumber, Nothing, Time) And Time >= 0 And Time <= 255 Then
                        If Tusbins16i_EdgeSet(ID16i, Dat, Time) Then
                            MsgBox("DLL関数の実行に失敗しました。デバイスをクローズします。")
                            Tusbins16i_Device_Close(ID16i)
                        End If
                    Else
                        MsgBox("データの範囲は0～FF(HEX)です。")
                    End If
                End If
            Else
                MsgBox("データの範囲は0～FFFF(HEX)です。")
            End If
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim Dat As Integer

        If Tusbins16i_EdgeRead(ID16i, Dat) Then
            MsgBox("DLL関数の実行に失敗しました。デバイスをクローズします。")
            Tusbins16i_Device_Close(ID16i)
        Else
            MsgBox("入力値は " & Hex(Dat) & "(HEX) です")
        End If
    End Sub

    Private Sub READbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles READbtn.Click
        Dim Dat As Integer

        If Tusbins16i_Read(ID16i, Dat) Then
            MsgBox("DLL関数の実行に失敗しました。デバイスをクローズします。")
            Tusbins16i_Device_Close(ID16i)
        Else
            MsgBox("入力値は " & Hex(Dat) & "(HEX) です")
        End If
    End Sub
End Class
