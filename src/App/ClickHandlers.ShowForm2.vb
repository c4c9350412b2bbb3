' Click handler that opens a fresh key entry form on each click.
Namespace App
Partial Friend Class ClickHandlers

    Public Shared Sub ShowForm2(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Action text comes from the string table; key and pending text start empty.
        Dim F As New KeyEntryForm With {.Action = StringTable.ReadString(1700188), .KeyValue = "", .PendingText = ""}


        F.Show()


    End Sub
 
End Class
End Namespace
