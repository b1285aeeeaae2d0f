' Adds a handler for tblBooks' row-changing event, which takes no action.
Partial Public Class Books
    Partial Class tblBooksDataTable


        ''' <summary>
        ''' Raised before each row change is committed; the empty body leaves changes untouched.
        ''' </summary>
        Private Sub tblBooksDataTable_tblBooksRowChanging(ByVal sender As System.Object, ByVal e As PLM.Books.tblBooksRowChangeEvent) Handles Me.tblBooksRowChanging

        End Sub

    End Class

End Class
