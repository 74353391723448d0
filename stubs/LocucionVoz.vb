' Stand-in for the maker's speech library LocucionVoz, which can't be had. The main form only
' declares this type and calls none of its members.
Namespace LocucionVoz

    Public Class LocucionVoz
    End Class

End Namespace
