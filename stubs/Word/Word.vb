' Plain stand-in for Microsoft.Office.Interop.Word: MS Word is a host program that cannot be had
' here. It holds the members RightWriter calls; a document keeps its text, and the check that
' Word would show to the user changes nothing.
Namespace Microsoft.Office.Interop.Word

    Public Class Application
        Public ReadOnly Property Version As String = "16.0"
        Public ReadOnly Property Documents As New Documents

        Public Sub Quit()
        End Sub
    End Class

    Public Class Documents
        Public Function Add() As Document
            Return New Document
        End Function
    End Class

    Public Class Document
        Public ReadOnly Property Content As New Range

        ''' <summary>Word's grammar and spelling check; the stand-in has no dialog and no checker.</summary>
        Public Sub CheckGrammar()
        End Sub

        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
        End Sub
    End Class

    Public Class Range
        Public Property Text As String = String.Empty
    End Class

End Namespace
