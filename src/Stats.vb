Public Class Stats

    ''' <summary>
    ''' Shows the figures of the library that is open in the main window.
    ''' </summary>
    Private Sub Stats_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblBooks.Text = Total("Count(Title)", "")
        lblCopies.Text = Total("Sum(Copies)", "")
        lblPages.Text = Total("Sum(Pages)", "")
        lblCost.Text = FormatNumber(Total("Sum(Cost)", ""), 2)
        lblNotRead.Text = Total("Count(Title)", "Status = 'Not Read'")
        lblReadAgain.Text = Total("Count(Title)", "Status = 'Read Again'")
        lblFinished.Text = Total("Count(Title)", "Status = 'Finished'")
    End Sub

    ''' <summary>
    ''' Computes the expression over the books passing the filter; 0 when there are none.
    ''' </summary>
    Private Function Total(ByVal expression As String, ByVal filter As String) As Object
        Dim value As Object = Main.dsBooks.tblBooks.Compute(expression, filter)
        If IsDBNull(value) Then Return 0
        Return value
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
