' STAND-IN: the client of the "Hotel 5 Stelle" hotel-management web service is not part of these
' files and the service can't be had here. Only what this program names is declared: the
' movement search that mdlGenerale keeps (m_5stelle_movement_cash).
Public Class clsApiCinqueStelle

    Public Class MovementFind
    End Class

End Class
