Imports System.Reflection
Imports BugReport

''' <summary>
''' These tests drive real forms through PerformClick, and the send tests depend on what listens at
''' the configured service address.
''' </summary>
Public Class ErrorReportTests

    ' Clicks a button whose handler shows a MessageBox, closes the box and returns its caption.
    Private Shared Function ClickAndCloseMessageBox(ByVal button As Button) As String
        Dim caption As String = Nothing
        ' A Windows Forms timer ticks on the UI thread, so it can run while PerformClick is still
        ' inside the handler's modal call.
        Using closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick, Sub()
                                        For Each box As Form In Application.OpenForms
                                            If box.Modal Then
                                                caption = box.Text
                                                box.Close()
                                                Exit For
                                            End If
                                        Next
                                    End Sub
            closer.Start()
            button.PerformClick()
        End Using
        ' Stays Nothing if no tick found a modal form before the click returned.
        Return caption
    End Function

    <Fact>
    Public Sub StartCreatesForm1AsMainForm()
        Dim app As New Global.BugReport.My.MyApplication()
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        ' MainForm is declared on the base class, so it is read through BaseType; OnCreateMainForm
        ' must run first or it is still unset.
        GetType(Global.BugReport.My.MyApplication).GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
        Assert.IsType(Of Form1)(GetType(Global.BugReport.My.MyApplication).BaseType.GetProperty("MainForm", flags).GetValue(app))
    End Sub

    <Fact>
    Public Sub Form1ShowsCaughtErrorCollapsed()
        Using main As New Form1()
            main.Show()
            main.btnShowError.PerformClick()
            ' Single fails unless the click left exactly one ErrorReport open.
            Using report As ErrorReport = Application.OpenForms.OfType(Of ErrorReport)().Single()
                Assert.True(report.Visible)
                Assert.Equal(160, report.Height)
                Assert.Equal("Error", report.Text)
                ' Comparing with a fresh exception's Message keeps the check independent of the
                ' runtime's wording.
                Assert.Equal(New IndexOutOfRangeException().Message, report.txtErrorMsg.Text)
                Assert.Contains("btnShowError_Click", report.ErrorStack)
                Assert.Equal("BugReport", report.ApplicationName)
                Assert.Equal(ErrorReport.MessageImage.Exclaim, report.ErrorImage)
                Assert.NotNull(report.picMsgPicture.Image)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ViewDetailsTogglesHeightAndCaption()
        ' The parameterless constructor starts collapsed at 160, so the first click expands to 300
        ' and the second collapses again.
        Using report As New ErrorReport()
            report.Show()
            report.btnViewDetails.PerformClick()
            Assert.Equal(300, report.Height)
            Assert.Equal("Hide Details", report.btnViewDetails.Text)
            report.btnViewDetails.PerformClick()
            Assert.Equal(160, report.Height)
            Assert.Equal("View Details", report.btnViewDetails.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CloseDisposesDialog()
        Dim report As New ErrorReport()
        report.Show()
        ' The handler disposes rather than closes, so no Using is needed and IsDisposed is the
        ' check.
        report.btnClose.PerformClick()
        Assert.True(report.IsDisposed)
    End Sub

    <Fact>
    Public Sub PropertiesConfigureDialogAndStackKeepsRawValue()
        Using report As New ErrorReport()
            report.ErrorMessage = "Disk full"
            report.ErrorTitle = "Save failed"
            report.ErrorStack = "  at Saver.Save()  "
            Assert.Equal("Disk full", report.txtErrorMsg.Text)
            Assert.Equal("Save failed", report.Text)
            ' The doubled "at" comes from the prefix "An error occurred at " plus the trimmed
            ' value "at Saver.Save()".
            Assert.Equal("An error occurred at at Saver.Save()", report.txtDetails.Text)
            Assert.Equal("  at Saver.Save()  ", report.ErrorStack)
        End Using
    End Sub

    <Fact>
    Public Sub EveryImageValueShowsAPictureIncludingUnknownOnes()
        ' CType(9, ...) matches no member, so both the constructor and the setter reach their Case
        ' Else.
        For Each value As ErrorReport.MessageImage In New ErrorReport.MessageImage() {ErrorReport.MessageImage.Denied, ErrorReport.MessageImage.Exclaim, ErrorReport.MessageImage.Information, CType(9, ErrorReport.MessageImage)}
            Using built As New ErrorReport("m", "t", "s", "App", value), configured As New ErrorReport()
                configured.ErrorImage = value
                Assert.Equal(value, built.ErrorImage)
                Assert.NotNull(built.picMsgPicture.Image)
                Assert.NotNull(configured.picMsgPicture.Image)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub SendRecordsEachReportWithRawStack()
        ' GetTempFileName creates an empty file, so ReadAllLines sees only the lines the service
        ' appends.
        Dim reportFile As String = IO.Path.GetTempFileName()
        ' Start listens on the authority of the same setting the proxy uses as its Url.
        Dim service As Net.HttpListener = Global.BugTracker.Service.Start(reportFile)
        Try
            Using report As New ErrorReport("Disk full", "Save failed", "  at Saver.Save()  ", "TestApp", ErrorReport.MessageImage.Denied)
                report.Show()
                ' Expanding first follows the user's path, since the send button is shown only
                ' with details open.
                report.btnViewDetails.PerformClick()
                Assert.Equal("Submittal Complete", ClickAndCloseMessageBox(report.btnSendBugReport))
                ' A second send must add a second line; nothing removes duplicate reports.
                Assert.Equal("Submittal Complete", ClickAndCloseMessageBox(report.btnSendBugReport))
            End Using
            ' The stack is expected untrimmed and unprefixed because Report sends ErrorStack, not
            ' the text of txtDetails.
            Dim expected As String = String.Join(vbTab, SystemInformation.UserDomainName, SystemInformation.UserName, SystemInformation.ComputerName, "TestApp", "Disk full", "  at Saver.Save()  ")
            Assert.Equal(New String() {expected, expected}, IO.File.ReadAllLines(reportFile))
        Finally
            ' Closing the listener makes the worker's GetContext throw, which ends its loop; the
            ' file is deleted afterwards.
            service.Close()
            IO.File.Delete(reportFile)
        End Try
    End Sub

    <Fact>
    Public Sub SendWithoutServiceSaysNotSent()
        ' No listener is started, so the call fails unless something else answers at the
        ' configured address.
        Using report As New ErrorReport("Disk full", "Save failed", "at Saver.Save()", "TestApp", ErrorReport.MessageImage.Denied)
            report.Show()
            report.btnViewDetails.PerformClick()
            Assert.Equal("Submittal Failed", ClickAndCloseMessageBox(report.btnSendBugReport))
        End Using
    End Sub

End Class
