''' <summary>
''' Opens, tracks and closes three kinds of USB units, up to 16 of each. The unit number is the
''' index selected in IDNUM. Form1_Load must run first: it marks every slot as not opened and
''' creates one hidden panel per unit. An open handler calls the matching Device_Open and, if that
''' returns 0, flags the slot, passes the unit number to its panel and shows it. The close button
''' shuts every flagged unit.
''' </summary>
Public Class Form1


    ''' <summary>
    ''' Holds one flag per unit in three blocks of 16: 0–15 for INS16I, 16–31 for INS16O and 32–47
    ''' for INS88. A value of 0 means opened and 99 means not opened.
    ''' </summary>
    Dim devset(48) As Short
    ''' <summary>
    ''' Each panel array is indexed by the unit number itself, and Form1_Load fills only entries
    ''' 0–15.
    ''' </summary>
    Dim ins16iform(16) As INS16I
    Dim ins16oform(16) As INS16O
    Dim ins88form(16) As INS88

    Private Sub OPEN16I_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OPEN16I.Click
        Dim rtn As Short

        '使用するデバイスをオープンして有効にする
        rtn = Tusbins16i_Device_Open(IDNUM.SelectedIndex)

        ' Flagging the slot with 0 is what lets CLOSEbtn_Click close this unit later.
        If rtn = 0 Then
            devset(IDNUM.SelectedIndex) = 0
            ins16iform(IDNUM.SelectedIndex).DevId16i = IDNUM.SelectedIndex
            ins16iform(IDNUM.SelectedIndex).Show()
        Else
            ' The unit number is shown in hex, so unit 10 appears as A.
            MsgBox("オープンできませんでした INS16I　DEVICE ID=" + Hex(Val(IDNUM.SelectedIndex)))
        End If

    End Sub

    Private Sub OPEN16O_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OPEN16O.Click
        Dim rtn As Short

        ' 使用するデバイスをオープンして有効にする
        rtn = Tusbins16o_Device_Open(IDNUM.SelectedIndex)
        If rtn = 0 Then
            ' The block offset maps INS16O unit 3 to slot 19.
            devset(IDNUM.SelectedIndex + 16) = 0
            ins16oform(IDNUM.SelectedIndex).DevId16o = IDNUM.SelectedIndex
            ins16oform(IDNUM.SelectedIndex).Show()
        Else
            MsgBox("オープンできませんでした INS16O　DEVICE ID=" + Hex(Val(IDNUM.SelectedIndex)))
        End If

    End Sub

    Private Sub OPEN88_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OPEN88.Click
        Dim rtn As Short

        ' 使用するデバイスをオープンして有効にする
        rtn = Tusbins88_Device_Open(IDNUM.SelectedIndex)

        If rtn = 0 Then
            devset(IDNUM.SelectedIndex + 32) = 0
            ins88form(IDNUM.SelectedIndex).DevId88 = IDNUM.SelectedIndex
            ins88form(IDNUM.SelectedIndex).Show()
        Else
            MsgBox("オープンできませんでした INS8/8　DEVICE ID=" + Hex(Val(IDNUM.SelectedIndex)))
        End If

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i As Short

        ' All flags start at 99, so a close before any open closes nothing.
        For i = 0 To 15
            devset(i) = 99
            '隠しフォーム
            ins16iform(i) = New INS16I
        Next

        For i = 16 To 31
            devset(i) = 99
            '隠しフォーム
            ins16oform(i - 16) = New INS16O
        Next

        For i = 32 To 47
            devset(i) = 99
            '隠しフォーム
            ins88form(i - 32) = New INS88
        Next

    End Sub

    ''' <summary>
    ''' Closes only units flagged 0, passing the slot minus its block offset as the unit number, and
    ''' marks them not opened with a new hidden panel, so they can be opened again.
    ''' </summary>
    Private Sub CLOSEbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CLOSEbtn.Click

        Dim i As Short

        For i = 0 To 15
            If devset(i) = 0 Then
                Tusbins16i_Device_Close(i)
                devset(i) = 99
                ins16iform(i) = New INS16I
            End If
        Next

        For i = 16 To 31
            If devset(i) = 0 Then
                Tusbins16o_Device_Close(i - 16)
                devset(i) = 99
                ins16oform(i - 16) = New INS16O
            End If
        Next

        For i = 32 To 47
            If devset(i) = 0 Then
                Tusbins88_Device_Close(i - 32)
                devset(i) = 99
                ins88form(i - 32) = New INS88
            End If
        Next

        ' The message appears even when no unit was open.
        MsgBox(" 終了 ")
    End Sub

End Class
