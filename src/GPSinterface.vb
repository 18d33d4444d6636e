Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports System
Imports System.Runtime.Remoting.Messaging


'--------------------------------------------------------------------------------------------
Public Class GPSinterface

    Public Delegate Sub eNewNMEAEventHandler(ByVal sNMEA As String)
    Public Event eNewNMEA As eNewNMEAEventHandler

    Private _frmUI As frmUI = Nothing
    Private _oPort As IO.Ports.SerialPort = Nothing

    Private Delegate Sub dReadNMEA(ByVal oPort As IO.Ports.SerialPort)

    Public Sub kmtStart()

        _oPort = New IO.Ports.SerialPort(My.MySettings.Default.PortName, My.MySettings.Default.BaudRate)
        _oPort.NewLine = vbCrLf
        _oPort.ReadTimeout = 500
        _oPort.Open()

        ' Reads in the background until kmtEnd closes the port.
        Dim dRead As New dReadNMEA(AddressOf ReadNMEA)
        dRead.BeginInvoke(_oPort, AddressOf ReadNMEADone, Nothing)

    End Sub

    Private Sub ReadNMEA(ByVal oPort As IO.Ports.SerialPort)

        Do While oPort.IsOpen
            Try
                RaiseEvent eNewNMEA(oPort.ReadLine())
            Catch ex As TimeoutException
            Catch ex As Exception When Not oPort.IsOpen
            End Try
        Loop

    End Sub

    Private Sub ReadNMEADone(ByVal ar As IAsyncResult)

        CType(CType(ar, AsyncResult).AsyncDelegate, dReadNMEA).EndInvoke(ar)

    End Sub

    Public Sub kmtEnd()

        If _oPort IsNot Nothing Then _oPort.Close()

    End Sub

    Public Sub kmtShowMe()

        ' One window per GPSinterface; it is created on the first call, reused after the link
        ' hides it, and created again after it is closed.
        If _frmUI Is Nothing OrElse _frmUI.IsDisposed Then _frmUI = New frmUI()

        If _frmUI.Visible = False Then _frmUI.Show()

    End Sub


End Class
