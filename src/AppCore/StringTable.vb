Namespace Global.AppCore

    ''' <summary>
    ''' The program's own strings, which it hides from a reader. The table that holds them is not
    ''' part of this source, so every look-up stops here, naming the offset asked for.
    ''' </summary>
    Friend Module StringTable
        Friend Function GetString(ByVal offset As Integer) As String
            Throw New NotSupportedException("String " & offset & " of the program's string table: that table is not part of this source.")
        End Function
    End Module

End Namespace
