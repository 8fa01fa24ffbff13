' Opens the device with a fixed ID when the form loads, and only then starts a timer. Each tick
' reads the device's input and shows one of two ImageList1 images in Picture1. Two buttons write 1
' or 0 to the device output. Every nonzero status is shown by ErrDisp. A failed open or read
' closes the form, and closing the form closes the device.
Option Strict Off
Option Explicit On
Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Device ID passed to every DLL call in this form, so open, read, write and close all refer to
    ''' the same device.
    ''' </summary>
    Private Const Id As Short = 0

    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim ErrCode As Short

        'デバイスオープン
        ErrCode = Sacomsw_Device_Open(Id)

        ' The timer is enabled only after the open returns 0, so polling starts only on an opened
        ' device.
        If ErrCode <> 0 Then
            ErrDisp(ErrCode)
            MsgBox("ID番号を確認してください")
            Me.Close()
            Exit Sub
        End If

        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Maps the DLL status codes 0 to 9 to message text and shows the text in a message box.
    ''' </summary>
    Private Sub ErrDisp(ByRef ErrCode As Short)
        Dim Msg As String

        Select Case ErrCode
            Case 0
                Msg = "正常終了"
            Case 1
                Msg = "ID番号が異なる"
            Case 2
                Msg = "ドライバが正常にインストールされていない"
            Case 3
                Msg = "このデバイスは既にオープンされている"
            Case 4
                Msg = "接続台数が多すぎる"
            Case 5
                Msg = "デバイスをオープンできなかった"
            Case 6
                Msg = "指定のデバイスが見つからない"
            Case 7
                Msg = "指定のデバイスはオープンされてない"
            Case 8
                Msg = "指定パラメータのエラー"
            Case 9
                Msg = "USB通信エラー"
        End Select

        MsgBox(Msg)

    End Sub

    Private Sub Form1_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
        'デバイスのクローズ
        Sacomsw_Device_Close(Id)
    End Sub

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        Dim ErrCode As Short
        Dim OnOff As Byte

        ' Sacomsw_In fills OnOff by reference and returns the status.
        ErrCode = Sacomsw_In(Id, OnOff)
        ' A read error stops polling before its message box, then closes the form.
        If ErrCode <> 0 Then
            Timer1.Enabled = False
            ErrDisp(ErrCode)
            Me.Close()
            Exit Sub
        End If

        ' A reading of 0 shows image index 1, and any nonzero reading shows index 0; for example,
        ' OnOff = 1 selects image 0.
        If OnOff = 0 Then
            Picture1.Image = ImageList1.Images.Item(1)
        Else
            Picture1.Image = ImageList1.Images.Item(0)
        End If

    End Sub

    ''' <summary>
    ''' Drives the output with &amp;H1; a write error only shows its message, and the form stays
    ''' open.
    ''' </summary>
    Private Sub RelayOn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RelayOn.Click
        Dim ErrCode As Short

        'Out
        ErrCode = Sacomsw_Out(Id, &H1)

        If ErrCode <> 0 Then
            ErrDisp(ErrCode)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Drives the output with &amp;H0, with the same error handling as RelayOn.
    ''' </summary>
    Private Sub RelayOff_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RelayOff.Click
        Dim ErrCode As Short

        'Out
        ErrCode = Sacomsw_Out(Id, &H0)

        If ErrCode <> 0 Then
            ErrDisp(ErrCode)
            Exit Sub
        End If
    End Sub

End Class
