''' <summary>
''' Declares the native entry points of three device DLLs and turns their status codes into user
''' messages. The 16o family only writes. The 16i family reads, sets edges and reads edges using
''' Integer data. The 88 family does the same using Byte data and also writes a Byte. Each device
''' call takes a Short id, ByRef parameters receive the data that is read, and every call except
''' Close returns a Short status.
''' </summary>
Module Tusbinsxx

    Public Declare Function Tusbins16o_Device_Open Lib "TUSBINSO.DLL" (ByVal id As Short) As Short
    Public Declare Sub Tusbins16o_Device_Close Lib "TUSBINSO.DLL" (ByVal id As Short)
    Public Declare Function Tusbins16o_Write Lib "TUSBINSO.DLL" (ByVal id As Short, ByVal dat As Integer) As Short

    Public Declare Function Tusbins16i_Device_Open Lib "TUSBINSI.DLL" (ByVal id As Short) As Short
    Public Declare Sub Tusbins16i_Device_Close Lib "TUSBINSI.DLL" (ByVal id As Short)
    Public Declare Function Tusbins16i_Read Lib "TUSBINSI.DLL" (ByVal id As Short, ByRef dat As Integer) As Short
    Public Declare Function Tusbins16i_EdgeSet Lib "TUSBINSI.DLL" (ByVal id As Short, ByVal dat As Integer, ByVal time As Byte) As Short
    Public Declare Function Tusbins16i_EdgeRead Lib "TUSBINSI.DLL" (ByVal id As Short, ByRef dat As Integer) As Short

    Public Declare Function Tusbins88_Device_Open Lib "TUSBINS8.DLL" (ByVal id As Short) As Short
    Public Declare Sub Tusbins88_Device_Close Lib "TUSBINS8.DLL" (ByVal id As Short)
    Public Declare Function Tusbins88_Write Lib "TUSBINS8.DLL" (ByVal id As Short, ByVal dat As Byte) As Short
    Public Declare Function Tusbins88_Read Lib "TUSBINS8.DLL" (ByVal id As Short, ByRef dat As Byte) As Short
    Public Declare Function Tusbins88_EdgeSet Lib "TUSBINS8.DLL" (ByVal id As Short, ByVal dat As Byte, ByVal time As Byte) As Short
    Public Declare Function Tusbins88_EdgeRead Lib "TUSBINS8.DLL" (ByVal id As Short, ByRef dat As Byte) As Short

    ''' <summary>
    ''' Codes 0 through 6 each map to a fixed text, with 0 meaning normal completion; any other code
    ''' shows an unknown-error text.
    ''' </summary>
    Public Function TUSBINSxx_ErrorDisp(ByVal ErrCode As Short)
        Dim vstr As String

        Select Case ErrCode
            Case 0
                vstr = "正常に終了しました"
            Case 1
                vstr = "ID番号が不正です"
            Case 2
                vstr = "ドライバがインストールされていません"
            Case 3
                vstr = "デバイスはすでにオープンされています"
            Case 4
                vstr = "接続台数が多すぎます"
            Case 5
                vstr = "デバイスをオープンできません"
            Case 6
                vstr = "デバイスが見つかりません"
            Case Else
                vstr = "不明なエラーです"
        End Select
        MsgBox(vstr)
    End Function

End Module
