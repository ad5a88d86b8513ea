''' <summary>
''' Clicking the button writes past the end of an empty array, catches the resulting exception, and
''' shows an ErrorReport built from its details.
''' </summary>
Public Class Form1

    Private Sub btnShowError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowError.Click
        Try
            Dim values() As Integer = {}
            ' The array has zero elements, so writing index 0 always throws
            ' IndexOutOfRangeException.
            values(0) = 1
        Catch ex As Exception
            Dim report As New ErrorReport(ex.Message, "Error", ex.StackTrace, My.Application.Info.ProductName, ErrorReport.MessageImage.Exclaim)
            report.Show()
        End Try
    End Sub

End Class
