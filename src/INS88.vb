''' <summary>
''' Lets a user drive one 8-bit digital I/O device through the Tusbins88 calls: write an output
''' byte, read the input byte, set an edge-detection pattern and timing, and read detected edges.
''' DevId88 must be set before the form loads, because Load copies it into ID88, and every handler
''' then passes ID88 as the device id. Each handler treats a nonzero return from a DLL call as
''' failure, shows a message and closes the device, but the form stays open and later clicks still
''' use the same id.
''' </summary>
Public Class INS88
    Public DevId88 As Int16
    Dim ID88 As Int16

    Private Sub INS88_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Label3.Text = Hex(DevId88)
        ID88 = DevId88
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim vstr As String, Dat As Integer, Time As Integer

        vstr = InputBox("エッジの立上り、立下りを入力してください" & vbCrLf & "ビットイメージ(HEX)", "EdgeSet", "0")
        ' An empty reply, as Cancel gives, ends the handler with no message; the timing prompt and
        ' the write prompt behave the same way.
        If vstr.Length > 0 Then
            ' The text parses as hex, e.g. "1F" gives 31; non-hex text or a value above FF gets the
            ' range message.
            If Integer.TryParse(vstr, Globalization.NumberStyles.HexNumber, Nothing, Dat) And Dat >= 0 And Dat <= 255 Then
                ' According to its prompt text, the device uses the entered value plus one as the
                ' detection time in milliseconds, so entering 0A (10) means 11 ms.
                vstr = InputBox("エッジの検出タイミングを入力してください" & vbCrLf & "00～FF  [設定値 + 1]mS", "EdgeSet", "0")
                If vstr.Length > 0 Then
                    If Integer.TryParse(vstr, Globalization.NumberStyles.HexNumber, Nothing, Time) And Time >= 0 And Time <= 255 Then
                        ' Dat and Time are Integers handed to Byte parameters, and the 0 to FF
                        ' checks above keep that narrowing conversion in range.
                        If Tusbins88_EdgeSet(ID88, Dat, Time) Then
                            MsgBox("DLL関数の実行に失敗しました。デバイスをクローズします。")
                            Tusbins88_Device_Close(ID88)
                        End If
                    Else
                        MsgBox("データの範囲は0～FF(HEX)です。")
                    End If
                End If
            Else
                MsgBox("データの範囲は0～FF(HEX)です。")
            End If
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim Dat As Byte

        If Tusbins88_EdgeRead(ID88, Dat) Then
            MsgBox("DLL関数の実行に失敗しました。デバイスをクローズします。")
            Tusbins88_Device_Close(ID88)
        Else
            ' Hex adds no padding, so an input of 5 is shown as 5, not 05.
            MsgBox("入力値は " & Hex(Dat) & "(HEX) です")
        End If
    End Sub

    Private Sub WRITEbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WRITEbtn.Click
        Dim vstr As String, Dat As Integer

        vstr = InputBox("出力値を入力してください(HEX)", "EdgeSet", "0")
        If vstr.Length > 0 Then
            If Integer.TryParse(vstr, Globalization.NumberStyles.HexNumber, Nothing, Dat) And Dat >= 0 And Dat <= 255 Then
                If Tusbins88_Write(ID88, Dat) Then
                    MsgBox("DLL関数の実行に失敗しました。デバイスをクローズします。")
                    Tusbins88_Device_Close(ID88)
                End If
            Else
                MsgBox("データの範囲は0～FF(HEX)です。")
            End If
        End If
    End Sub

    Private Sub READbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles READbtn.Click
        Dim Dat As Byte

        If Tusbins88_Read(ID88, Dat) Then
            MsgBox("DLL関数の実行に失敗しました。デバイスをクローズします。")
            Tusbins88_Device_Close(ID88)
        Else
            MsgBox("入力値は " & Hex(Dat) & "(HEX) です")
        End If
    End Sub
End Class
