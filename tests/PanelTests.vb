''' <summary>
''' Drives the start panel and the unit panels as a user does, against the driver stand-in in
''' stubs/, with the pins files in a folder of the tests' own. Each test uses a unit of its own.
''' </summary>
Public Class PanelTests
    Implements IDisposable

    ''' <summary>
    ''' The folder is created once for the class, so all tests share it. Tests stay apart by opening
    ''' different unit numbers, and the files are named by kind and unit, as in ins16i-A for unit
    ''' 10.
    ''' </summary>
    Shared ReadOnly Pins As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    ReadOnly Start As New Form1
    ReadOnly Failed As String() = {"DLL関数の実行に失敗しました。デバイスをクローズします。"}

    Public Sub New()
        ' This is set before the start panel is shown, and so before any test opens a unit.
        Environment.SetEnvironmentVariable("TUSBINS_PINS", Pins)
        Start.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The forms are copied to an array first because closing a form removes it from OpenForms
        ' during the loop. Closing every panel keeps one test's forms and units out of the next
        ' test.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            f.Close()
        Next
    End Sub

    ''' <summary>
    ''' Runs act and answers each modal box it opens: an InputBox takes the next entry, a message
    ''' box is closed. Returns the message boxes' texts.
    ''' </summary>
    Shared Function Shown(act As Action, ParamArray entries() As String) As List(Of String)
        Dim texts As New List(Of String), left As New Queue(Of String)(entries)
        ' An InputBox or MsgBox runs its own modal message loop inside act, so this Timer still
        ' ticks on the UI thread every 20 ms and can answer the box. Without it, act would block
        ' the test for good.
        Using t As New Timer With {.Interval = 20}
            AddHandler t.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                        If f.GetType().Name = "MessageBoxForm" Then
                            ' The text is recorded before Close, so the returned list keeps the
                            ' order in which the boxes appeared.
                            texts.Add(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                            f.Close()
                        ElseIf f.Modal AndAlso f.AcceptButton IsNot Nothing Then
                            f.Controls.OfType(Of TextBox)().First().Text = left.Dequeue()
                            f.AcceptButton.PerformClick()
                        End If
                    Next
                End Sub
            t.Start()
            act()
        End Using
        Return texts
    End Function

    Shared Function Click(button As Button, ParamArray entries() As String) As List(Of String)
        Return Shown(AddressOf button.PerformClick, entries)
    End Function

    Shared Function Panel(Of T As Form)() As T
        ' Single throws when no panel or more than one panel of that type is open, so a failed
        ' open shows up here.
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

    <Fact>
    Sub StartPanelLoadsWithUnitZeroChosen()
        Assert.True(Start.Visible)
        Assert.Equal(0, Start.IDNUM.SelectedIndex)
    End Sub

    <Fact>
    Sub Ins16iReadsItsPinsAndEdges()
        File.WriteAllText(Path.Combine(Pins, "ins16i-A"), "1234")
        Start.IDNUM.SelectedIndex = 10
        Assert.Empty(Click(Start.OPEN16I))
        Assert.Equal("A", Panel(Of INS16I).Label3.Text)
        Assert.Equal({"入力値は 1234(HEX) です"}, Click(Panel(Of INS16I).READbtn))
        ' 100 hex is 256, which is beyond the 0 to FF delay range, so the second prompt refuses it
        ' after FF00 has passed the first.
        Assert.Equal({"データの範囲は0～FF(HEX)です。"}, Click(Panel(Of INS16I).Button1, "FF00", "100"))
        Assert.Empty(Click(Panel(Of INS16I).Button1, "FF00", "0"))
        ' 12 -> 03 rises at bit 8 and 34 -> 25 falls at bit 4; bit 12 falls and bit 0 rises unwatched.
        File.WriteAllText(Path.Combine(Pins, "ins16i-A"), "0325")
        Assert.Equal({"入力値は 110(HEX) です"}, Click(Panel(Of INS16I).Button2))
        Assert.Equal({"入力値は 0(HEX) です"}, Click(Panel(Of INS16I).Button2))
    End Sub

    <Fact>
    Sub Ins16oWritesItsPins()
        Start.IDNUM.SelectedIndex = 2
        Assert.Empty(Click(Start.OPEN16O))
        Assert.Empty(Click(Panel(Of INS16O).WRITEbtn, "BEEF"))
        ' 10000 hex is 65536 and G is not hex, so both get the range message. The empty entry that
        ' follows does nothing and leaves BEEF in the pins file.
        Assert.Equal({"データの範囲は0～FFFF(HEX)です。"}, Click(Panel(Of INS16O).WRITEbtn, "10000"))
        Assert.Equal({"データの範囲は0～FFFF(HEX)です。"}, Click(Panel(Of INS16O).WRITEbtn, "G"))
        Assert.Empty(Click(Panel(Of INS16O).WRITEbtn, ""))
        Assert.Equal("BEEF", File.ReadAllText(Path.Combine(Pins, "ins16o-2")).Trim())
    End Sub

    <Fact>
    Sub Ins88ReadsBackItsOutputsAndEdges()
        Start.IDNUM.SelectedIndex = 3
        Assert.Empty(Click(Start.OPEN88))
        Assert.Empty(Click(Panel(Of INS88).WRITEbtn, "A5"))
        Assert.Equal({"データの範囲は0～FF(HEX)です。"}, Click(Panel(Of INS88).WRITEbtn, "100"))
        Assert.Equal({"入力値は A5(HEX) です"}, Click(Panel(Of INS88).READbtn))
        Assert.Equal({"データの範囲は0～FF(HEX)です。"}, Click(Panel(Of INS88).Button1, "G"))
        Assert.Empty(Click(Panel(Of INS88).Button1, "F0", "0"))
        ' A5 -> 5A: bits 4 and 6 rise, bits 0 and 2 fall.
        Assert.Empty(Click(Panel(Of INS88).WRITEbtn, "5A"))
        Assert.Equal({"入力値は 55(HEX) です"}, Click(Panel(Of INS88).Button2))
    End Sub

    <Fact>
    Sub OpeningAnOpenUnitFails()
        Start.IDNUM.SelectedIndex = 4
        Assert.Empty(Click(Start.OPEN16I))
        Assert.Equal({"オープンできませんでした INS16I　DEVICE ID=4"}, Click(Start.OPEN16I))
    End Sub

    <Fact>
    Sub CloseEndsEveryOpenUnit()
        Start.IDNUM.SelectedIndex = 5
        Click(Start.OPEN16I)
        Click(Start.OPEN16O)
        Click(Start.OPEN88)
        ' After CLOSEbtn, each panel's next driver call fails and closes its unit, and the unit
        ' number is free again, so OPEN88 succeeds.
        Assert.Equal({" 終了 "}, Click(Start.CLOSEbtn))
        Assert.Equal(Failed, Click(Panel(Of INS16I).READbtn))
        Assert.Equal(Failed, Click(Panel(Of INS16O).WRITEbtn, "1"))
        Assert.Equal(Failed, Click(Panel(Of INS88).READbtn))
        Assert.Empty(Click(Start.OPEN88))
    End Sub

    <Fact>
    Sub ErrorDispShowsTheTextOfItsCode()
        Assert.Equal({"デバイスはすでにオープンされています"}, Shown(Sub() TUSBINSxx_ErrorDisp(3)))
        Assert.Equal({"不明なエラーです"}, Shown(Sub() TUSBINSxx_ErrorDisp(7)))
    End Sub
End Class
