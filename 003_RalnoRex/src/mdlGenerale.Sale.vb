Partial Module mdlGenerale

    ''' <summary>The name of the room (Sale.Nome).</summary>
    Public Function getSalaName(nIdSala As Long) As String
        Dim sNome As String = String.Empty
        getRecord("Sale", "id_sys", nIdSala, "Nome", sNome)
        Return sNome
    End Function

    ''' <summary>The room of the table (Tavoli.id_sal).</summary>
    Public Function getSalaID(nIdTavolo As Long) As Long
        Dim sIdSala As String = String.Empty
        getRecord("Tavoli", "id_sys", nIdTavolo, "id_sal", sIdSala)
        Return CLng(Val(sIdSala))
    End Function

    ''' <summary>The price list set for the room (Sale.listino); 0 when none.</summary>
    Public Function getListinoSala(nIdSala As Long) As Integer
        Dim sListino As String = String.Empty
        getRecord("Sale", "id_sys", nIdSala, "listino", sListino)
        Return CInt(Val(sListino))
    End Function

End Module
