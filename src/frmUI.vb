''' <summary>
''' Form whose link hides the window and clears its _bVis flag.
''' </summary>
Public Class frmUI

    Private _bVis As Boolean

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        ' Hiding, unlike closing, leaves the form undisposed so it can be shown again.
        Me.Hide()
        _bVis = False

    End Sub
End Class
