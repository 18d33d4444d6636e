' Example host: what a host program does with pfGPScontrol, and no more.
Module Host

    Private _bDone As Boolean

    Sub Main()
        Dim oGPS As New pfGPScontrol.GPSinterface()
        AddHandler oGPS.eNewNMEA, AddressOf Console.WriteLine
        oGPS.kmtStart()
        oGPS.kmtShowMe()
        ' The wait thread only turns Enter into _bDone, so that the main thread stays free to pump
        ' Windows Forms messages for the window from kmtShowMe.
        Dim oWait As New Threading.Thread(Sub()
                                              Console.ReadLine()
                                              _bDone = True
                                          End Sub)
        ' As a background thread, it cannot keep the process alive on its own.
        oWait.IsBackground = True
        oWait.Start()
        Do Until _bDone
            Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        ' kmtEnd runs only once the loop exits.
        oGPS.kmtEnd()
    End Sub

End Module
