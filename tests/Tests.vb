Imports System.Windows.Forms
Imports Xunit
Imports pfGPScontrol

Public Class Tests

    <Fact>
    Public Sub ShowMeShowsOneWindowThatCloseHides()
        Dim oGPS As New GPSinterface()
        oGPS.kmtShowMe()
        ' OpenForms(0) assumes that kmtShowMe's window is the only open form.
        Dim oForm As Form = Application.OpenForms(0)
        Assert.Equal("Trimble", oForm.Text)
        Assert.True(oForm.Visible)
        ' A second kmtShowMe must reuse that window, so the count stays at one.
        oGPS.kmtShowMe()
        Assert.Equal(1, Application.OpenForms.Count)

        Dim oLink As LinkLabel = oForm.Controls(0)
        ' OnLinkClicked is not public, so reflection fires a click on the first link. That click
        ' must hide the window, not close it.
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(oLink, {New LinkLabelLinkClickedEventArgs(oLink.Links(0))})
        Assert.False(oForm.Visible)

        oGPS.kmtShowMe()
        Assert.True(oForm.Visible)
        Assert.Same(oForm, Application.OpenForms(0))

        ' Even after a real Close, kmtShowMe must show a visible window again.
        oForm.Close()
        oGPS.kmtShowMe()
        Assert.True(Application.OpenForms(0).Visible)
    End Sub

    <Fact>
    Public Sub StartRaisesEachSentenceUntilEnd()
        ' socat makes a pseudo-terminal linked at COM1 and feeds it standard input unchanged. The
        ' loop waits for the link before kmtStart opens it.
        Dim oReceiver = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("socat", "-u - pty,raw,echo=0,link=COM1") With {.UseShellExecute = False, .RedirectStandardInput = True})
        Do Until IO.File.Exists("COM1") : Threading.Thread.Sleep(50) : Loop
        Dim oGPS As New GPSinterface()
        Dim sGot As New Concurrent.BlockingCollection(Of String)
        ' The blocking collection lets the test wait, with a timeout, for each raised sentence.
        AddHandler oGPS.eNewNMEA, AddressOf sGot.Add
        oGPS.kmtStart()
        oReceiver.StandardInput.Write("$GPGGA,1*00" & vbCrLf & "$GPRMC,2*00" & vbCrLf)
        oReceiver.StandardInput.Flush()
        Dim sLine As String = Nothing
        Assert.True(sGot.TryTake(sLine, 5000)) : Assert.Equal("$GPGGA,1*00", sLine)
        Assert.True(sGot.TryTake(sLine, 5000)) : Assert.Equal("$GPRMC,2*00", sLine)

        oGPS.kmtEnd()
        oReceiver.StandardInput.Write("$GPGGA,3*00" & vbCrLf)
        oReceiver.StandardInput.Flush()
        ' After kmtEnd, no sentence may be raised within 1.5 seconds.
        Assert.False(sGot.TryTake(sLine, 1500))

        oGPS.kmtStart()
        ' Five thousand lines are written after a restart, and kmtEnd is called while data is
        ' still arriving.
        oReceiver.StandardInput.Write(String.Concat(Enumerable.Repeat("$GPGGA,4*00" & vbCrLf, 5000)))
        Assert.True(sGot.TryTake(sLine, 5000))
        oGPS.kmtEnd()
        Threading.Thread.Sleep(1000)

        oReceiver.Kill()
        IO.File.Delete("COM1")
        ' With the port gone, kmtStart must throw IOException.
        Assert.Throws(Of IO.IOException)(Sub() oGPS.kmtStart())
    End Sub

End Class
