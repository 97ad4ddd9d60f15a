''' <summary>
''' Holds shared globals and imports three procedures from Rs232cSw.dll for use anywhere in the
''' program.
''' </summary>
Module Module1
    Public RTS As Integer       ' RTS

    ''' <summary>
    ''' The DLL is loaded on first call, so a missing DLL fails only then.
    ''' </summary>
    Public Declare Function InitDll Lib "Rs232cSw.dll" (ByVal hWnd As Integer, ByVal ComNo As Integer) As Integer
    Public Declare Sub RtsOnOff Lib "Rs232cSw.dll" (ByVal Pin As Integer)
    Public Declare Sub EndDll Lib "Rs232cSw.dll" ()

    Public ComNumber As Integer     ' ComNumber
    Public WorkCnt As Integer

End Module
