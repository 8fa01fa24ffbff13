''' <summary>
''' Declares the SACOMSW.DLL entry points, each keyed by a device ID; open, output and input return
''' a Short status, where 0 means success.
''' </summary>
Module SACOMSW

    'デバイスのオープン
    Declare Function Sacomsw_Device_Open Lib "SACOMSW.DLL" (ByVal Id As Short) As Short

    'デバイスのクローズ
    Declare Sub Sacomsw_Device_Close Lib "SACOMSW.DLL" (ByVal Id As Short)

    '出力
    Declare Function Sacomsw_Out Lib "SACOMSW.DLL" (ByVal Id As Short, ByVal OnOff As Byte) As Short

    '入力
    Declare Function Sacomsw_In Lib "SACOMSW.DLL" (ByVal Id As Short, ByRef OnOff As Byte) As Short

End Module
