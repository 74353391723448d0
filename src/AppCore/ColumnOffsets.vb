Namespace Global.AppCore

    ''' <summary>
    ''' The numbers that the program reads by offset: flags, ids, steps, limits and the indexes of
    ''' the SubInformes values (11552 + 4 * k holds k).
    ''' </summary>
    Friend Module ColumnOffsets
        ''' <summary>
        ''' Keys are offsets, each a multiple of four. Entry 3812 holds the integer value of
        ''' FormWindowState.Maximized, and 11548 holds 72, one more than the highest index that
        ''' GetFlagValue computes.
        ''' </summary>
        Private ReadOnly Valores As New Dictionary(Of Integer, Integer) From {
            {3808, 1}, {3812, FormWindowState.Maximized}, {3816, 1},
            {3820, 1}, {3824, 0}, {3828, 1}, {3832, 0}, {3836, 1}, {3840, 0}, {3844, 1}, {3848, 0}, {3852, 1}, {3856, 0},
            {8384, 1},
            {9608, 1}, {9612, 1}, {9616, 0}, {9620, 0}, {9624, 0}, {9628, 1}, {9632, 0}, {9636, 1}, {9640, 0},
            {9644, 1}, {9648, 0}, {9656, 1}, {9660, 0}, {9664, 0},
            {9688, 0}, {9692, 0}, {9696, 1}, {9700, 1},
            {11548, 72}}

        Friend Function GetFlagValue(ByVal offset As Integer) As Integer
            ' Offsets 11552 to 11836 that are multiples of four need no table entry and give their
            ' own index, 0 to 71; for example, 11560 gives (11560 - 11552) \ 4 = 2. An offset in
            ' that range that is not a multiple of four falls through to the table.
            If offset >= 11552 AndAlso offset <= 11836 AndAlso offset Mod 4 = 0 Then Return (offset - 11552) \ 4
            Dim valor As Integer
            ' An offset that is not in the table throws rather than returning a default, so a
            ' wrong offset fails at the call.
            If Not Valores.TryGetValue(offset, valor) Then Throw New ArgumentOutOfRangeException(NameOf(offset), offset, "No value stands at this offset.")
            Return valor
        End Function

        ''' <summary>
        ''' Widens the same integer. No offset has a separate Long value.
        ''' </summary>
        Friend Function GetNumber(ByVal offset As Integer) As Long
            Return GetFlagValue(offset)
        End Function

        ''' <summary>
        ''' Widens the same integer, so 1 becomes 1.0. No offset has a separate Double value.
        ''' </summary>
        Friend Function GetDoubleValue(ByVal offset As Integer) As Double
            Return GetFlagValue(offset)
        End Function
    End Module

    Friend Module ObjectArrayFactory
        Friend Function CreateArray(ByVal longitud As Integer) As Object()
            ' The bound longitud - 1 gives longitud slots, each Nothing; a length of 0 gives an
            ' empty array.
            Return New Object(longitud - 1) {}
        End Function
    End Module

    ''' <summary>The program's main window, as the start creates it.</summary>
    Friend Module MainFormStore
        Friend MainForm As Global.Pedidos.frmPrincipal
    End Module

End Namespace
