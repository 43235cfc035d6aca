''' <summary>
''' Helpers shared by the programs that use this library.
''' </summary>
Public Class Utilities

    ''' <summary>
    ''' The message of ex and of each inner exception, outermost first, one to a line, so the whole
    ''' "Error in ..." chain shows down to the provider's own words.
    ''' </summary>
    Public Shared Function getFullErrorMessage(ByVal ex As Exception) As String
        Dim Messages As New List(Of String)
        Do While ex IsNot Nothing
            Messages.Add(ex.Message)
            ex = ex.InnerException
        Loop
        Return String.Join(vbCrLf, Messages)
    End Function

End Class
