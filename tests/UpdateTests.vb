Imports System.IO
Imports System.Net
Imports System.Net.Sockets

Public Class UpdateTests

    ''' <summary>
    ''' This returns the text of each visible port box in box order. With four boxes, a page lists
    ''' at most four ports.
    ''' </summary>
    Private Shared Function Shown(ByVal form As Norteza.Form1) As String()
        Return {form.cbxCOMM1, form.cbxCOMM2, form.cbxCOMM3, form.cbxCOMM4}.Where(Function(c) c.Visible).Select(Function(c) c.Text).ToArray()
    End Function

    <Fact>
    Public Sub ScanShowsFourPortsAPageWithNextAndPrev()
        Dim devices As New List(Of Device)
        ' Five devices are one more than a page holds, so COM25 lands alone on a second page.
        For port As Integer = 21 To 25
            devices.Add(New Device(port, "update", Path.GetTempFileName()))
        Next
        Try
            FormRunner.RunForm(
                Sub(form)
                    form.TabControlMain.SelectedIndex = 1
                    Assert.Equal({"COM21", "COM22", "COM23", "COM24"}, Shown(form))
                    Assert.True(form.btnNext.Visible)
                    Assert.False(form.btnPrev.Visible)
                    form.btnNext.PerformClick()
                    Assert.Equal({"COM25"}, Shown(form))
                    Assert.False(form.btnNext.Visible)
                    Assert.True(form.btnPrev.Visible)
                    form.btnPrev.PerformClick()
                    Assert.Equal({"COM21", "COM22", "COM23", "COM24"}, Shown(form))

                    ' Stopping the fifth device and scanning again shrinks the list to four, which
                    ' fit on one page, so Next disappears.
                    devices(4).Dispose()
                    form.btnCheckCOMPort.PerformClick()
                    Assert.Equal({"COM21", "COM22", "COM23", "COM24"}, Shown(form))
                    Assert.False(form.btnNext.Visible)
                End Sub)
        Finally
            devices.ForEach(Sub(d) d.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub OnlyOnePortMayBeChecked()
        Using first As New Device(31, "update", Path.GetTempFileName()), second As New Device(32, "update", Path.GetTempFileName())
            FormRunner.RunForm(
                Sub(form)
                    form.TabControlMain.SelectedIndex = 1
                    Using dialogs As New Dialogs()
                        form.cbxCOMM1.Checked = True
                        form.cbxCOMM2.Checked = True
                        ' Checking a second port shows one message, and the test expects both
                        ' boxes to be unchecked afterwards.
                        Assert.Equal({"Only one COM Port can be selected"}, dialogs.Messages)
                    End Using
                    Assert.False(form.cbxCOMM1.Checked)
                    Assert.False(form.cbxCOMM2.Checked)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateSendsTheDecodedBlocksToTheDevice()
        Dim received As String = Path.GetTempFileName()
        Dim xac As String = Path.GetTempFileName()
        ' The second block is 256 bytes long: its header's first byte is the high byte.
        File.WriteAllText(xac, "0004A1B2C3D4" & "0100" & String.Concat(Enumerable.Repeat("5A", 256)) & "00030A0B0C")
        Using device As New Device(41, "update", received)
            FormRunner.RunForm(
                Sub(form)
                    form.TabControlMain.SelectedIndex = 1
                    Using dialogs As New Dialogs()
                        dialogs.FileName(xac)
                        form.btnXtremaLoadFile.PerformClick()
                        ' The file dialog's answer lands in the file name box.
                        Assert.Equal(xac, form.tbxFileName.Text)
                        form.cbxCOMM1.Checked = True
                        form.btnLoadXtrema.PerformClick()
                        Assert.Empty(dialogs.Messages)
                    End Using
                    Assert.Equal("Device Update Successful", form.lblCompletionStatus.Text)
                    Assert.True(form.lblCompletionStatus.Visible)
                    Assert.Equal(100, form.ProgressBarUpdate.Value)
                End Sub)
        End Using
        ' This is read after the Using block so the device process has exited. The expected bytes
        ' are the whole file decoded from hex, headers included and in file order: 6 + 258 + 5 =
        ' 269 bytes.
        Assert.Equal(New Byte() {&H0, &H4, &HA1, &HB2, &HC3, &HD4, &H1, &H0}.Concat(Enumerable.Repeat(CByte(&H5A), 256)).Concat(New Byte() {&H0, &H3, &HA, &HB, &HC}).ToArray(), File.ReadAllBytes(received))
    End Sub

    <Fact>
    Public Sub UpdateReportsEachFailure()
        Dim good As String = Path.GetTempFileName()
        File.WriteAllText(good, "0002ABCD")
        Dim notHex As String = Path.GetTempFileName()
        File.WriteAllText(notHex, "0002ABCD" & "ZZ")
        Dim received As String = Path.GetTempFileName()
        ' Nothing accepts or answers on this listener, and the test expects it to appear as COM53
        ' beside devices 51 and 52.
        Dim silent As New TcpListener(IPAddress.Loopback, 50053)
        silent.Start()
        Using device As New Device(51, "update", received), gone As New Device(52, "update", Path.GetTempFileName())
            FormRunner.RunForm(
                Sub(form)
                    form.TabControlMain.SelectedIndex = 1
                    Assert.Equal({"COM51", "COM52", "COM53"}, Shown(form))
                    ' The device is stopped after the scan, so COM52 stays listed with nothing
                    ' behind it.
                    gone.Dispose()
                    Using dialogs As New Dialogs()
                        form.tbxFileName.Text = good
                        form.btnLoadXtrema.PerformClick()
                        ' No port is checked yet, so a valid file alone is rejected.
                        Assert.Equal(" A COM PORT has NOT been selected. ", dialogs.Messages.Last())

                        form.cbxCOMM1.Checked = True
                        form.tbxFileName.Text = Path.Combine(Path.GetTempPath(), "missing.xac")
                        form.btnLoadXtrema.PerformClick()
                        Assert.StartsWith("File could not be opened or read.", dialogs.Messages.Last())

                        form.tbxFileName.Text = notHex
                        form.btnLoadXtrema.PerformClick()
                        ' Two valid hex characters of header are followed by ZZ, which is not hex.
                        Assert.Equal("  The File is not Formatted Correctly for the Device    ", dialogs.Messages.Last())
                        ' Nothing of a file that does not decode reaches the device.
                        Assert.Empty(File.ReadAllBytes(received))

                        form.cbxCOMM1.Checked = False
                        form.cbxCOMM2.Checked = True
                        form.tbxFileName.Text = good
                        form.btnLoadXtrema.PerformClick()
                        ' COM52's device is gone, and this is the failure message the test
                        ' expects.
                        Assert.Equal("Unable to communicate with Device", dialogs.Messages.Last())
                        Assert.Equal(" Device  Update Failed ", form.lblCompletionStatus.Text)

                        form.cbxCOMM2.Checked = False
                        form.cbxCOMM3.Checked = True
                        form.btnLoadXtrema.PerformClick()
                        ' COM53 is the silent listener. This case changes only the status label
                        ' and adds no fifth message, so the count stays at four: no port,
                        ' unreadable file, bad format, unable to communicate.
                        Assert.Equal(" Device  is  not  Responding ", form.lblCompletionStatus.Text)
                        Assert.Equal(4, dialogs.Messages.Count)
                    End Using
                End Sub)
        End Using
        silent.Stop()
    End Sub

End Class
