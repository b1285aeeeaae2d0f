' Compacts a Jet database in place: the file is copied to a .temp sibling, the original deleted,
' and JRO writes a compacted copy back to the original path before the temp is removed.
Imports JRO
Imports System.IO
Module Compact
   
    Sub Run(ByVal strDBFile As String)
        Try
            Dim JET As New JRO.JetEngine

            ' A leftover temp from an earlier run is removed so the copy can be made.
            If File.Exists(strDBFile & ".temp") Then
                File.Delete(strDBFile & ".temp")
            End If

            FileCopy(strDBFile, strDBFile & ".temp")
            File.Delete(strDBFile)

            ' If compaction fails here, the Catch puts the .temp copy back at the library's path.
            JET.CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDBFile & ".temp", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDBFile & ";Jet OLEDB:Engine Type=5")
            MsgBox("Finished Compacting Database!")

            JET = Nothing

            If File.Exists(strDBFile & ".temp") Then
                File.Delete(strDBFile & ".temp")
            End If

        Catch ex As Exception
            ' Restores only when the original path is empty, so a compacted file is never
            ' overwritten.
            If File.Exists(strDBFile & ".temp") And Not File.Exists(strDBFile) Then
                File.Move(strDBFile & ".temp", strDBFile)
            End If
            MsgBox(ex.Message)
        End Try
    End Sub
End Module
