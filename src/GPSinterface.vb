Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports System
Imports System.Runtime.Remoting.Messaging


'--------------------------------------------------------------------------------------------
Public Class GPSinterface

    Public Delegate Sub eNewNMEAEventHandler(ByVal sNMEA As String)
    Public Event eNewNMEA As eNewNMEAEventHandler

    Private _frmUI As frmUI = Nothing

    Public Sub kmtStart()

    End Sub

    Public Sub kmtEnd()

    End Sub

    Public Sub kmtShowMe()

        ' One window per GPSinterface; it is created on the first call and reused after the link
        ' hides it.
        If _frmUI Is Nothing Then _frmUI = New frmUI()

        If _frmUI.Visible = False Then _frmUI.Show()

    End Sub


End Class
