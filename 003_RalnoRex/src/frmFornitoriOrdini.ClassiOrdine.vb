' Defines plain data-holder types, nested in the form class, that describe an order and its lines.
' OrderRalveRix carries header text, three Decimal amounts, two groups of identifying strings and
' an array of ArticoliRalveRix objects. Each ArticoliRalveRix carries one line's identifiers,
' descriptive text, three Decimal values and a text rate field. Every property is a direct get/set
' over its private field, so nothing is validated, computed or kept in step. Callers fill in all
' values and are responsible for keeping them consistent.
Partial Public Class frmFornitoriOrdini
    Inherits Form

    Partial Public Class OrderRalveRix
        ''' <summary>
        ''' Strings start as Nothing and Decimals as 0 until a setter runs, so code reading a
        ''' freshly created order must allow for Nothing text and zero amounts.
        ''' </summary>
        Private _ordine_note As String
        Private _ordine_imponibile As Decimal
        Private _ordine_iva As Decimal
        ''' <summary>
        ''' ordine_totale is stored independently of ordine_imponibile and ordine_iva. Setting those
        ''' two to 100 and 22 leaves the total at 0 unless it is also set, and nothing checks that
        ''' it equals their sum.
        ''' </summary>
        Private _ordine_totale As Decimal
        Private _ordine_tipo_pagamento As String
        Private _ordine_guid As String
        ''' <summary>
        ''' Holds the order's lines. It is Nothing until assigned, so a For Each over articoli on a
        ''' new order throws NullReferenceException unless the caller checks it first.
        ''' </summary>
        Private _articoli As ArticoliRalveRix()

        Private _codice_fiscale As String
        Private _partita_iva As String

        ''' <summary>
        ''' The three _punto_vendita fields are independent of codice_fiscale and partita_iva above;
        ''' the class never copies or compares values between the two groups.
        ''' </summary>
        Private _nome_punto_vendita As String
        Private _indirizzo_punto_vendita As String
        Private _partita_iva_punto_vendita As String
        Private _ordine_nome As String

        Public Property ordine_note() As String
            Get
                Return Me._ordine_note
            End Get
            Set(ByVal value As String)
                Me._ordine_note = value
            End Set
        End Property

        Public Property ordine_imponibile() As Decimal
            Get
                Return Me._ordine_imponibile
            End Get
            Set(ByVal value As Decimal)
                Me._ordine_imponibile = value
            End Set
        End Property

        Public Property ordine_iva() As Decimal
            Get
                Return Me._ordine_iva
            End Get
            Set(ByVal value As Decimal)
                Me._ordine_iva = value
            End Set
        End Property

        Public Property ordine_totale() As Decimal
            Get
                Return Me._ordine_totale
            End Get
            Set(ByVal value As Decimal)
                Me._ordine_totale = value
            End Set
        End Property

        Public Property ordine_tipo_pagamento() As String
            Get
                Return Me._ordine_tipo_pagamento
            End Get
            Set(ByVal value As String)
                Me._ordine_tipo_pagamento = value
            End Set
        End Property

        Public Property ordine_guid() As String
            Get
                Return Me._ordine_guid
            End Get
            Set(ByVal value As String)
                Me._ordine_guid = value
            End Set
        End Property

        Public Property articoli() As ArticoliRalveRix()
            Get
                Return Me._articoli
            End Get
            Set(ByVal value As ArticoliRalveRix())
                ' Stores the array reference itself, so later changes made through the caller's
                ' array or its items are visible through this order, and the reverse is also true.
                Me._articoli = value
            End Set
        End Property

        Public Property codice_fiscale() As String
            Get
                Return Me._codice_fiscale
            End Get
            Set(ByVal value As String)
                Me._codice_fiscale = value
            End Set
        End Property

        Public Property partita_iva() As String
            Get
                Return Me._partita_iva
            End Get
            Set(ByVal value As String)
                Me._partita_iva = value
            End Set
        End Property

        Public Property nome_punto_vendita() As String
            Get
                Return Me._nome_punto_vendita
            End Get
            Set(ByVal value As String)
                Me._nome_punto_vendita = value
            End Set
        End Property

        Public Property indirizzo_punto_vendita() As String
            Get
                Return Me._indirizzo_punto_vendita
            End Get
            Set(ByVal value As String)
                Me._indirizzo_punto_vendita = value
            End Set
        End Property

        Public Property partita_iva_punto_vendita() As String
            Get
                Return Me._partita_iva_punto_vendita
            End Get
            Set(ByVal value As String)
                Me._partita_iva_punto_vendita = value
            End Set
        End Property

        Public Property ordine_nome() As String
            Get
                Return Me._ordine_nome
            End Get
            Set(ByVal value As String)
                Me._ordine_nome = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Nested in frmFornitoriOrdini rather than in OrderRalveRix, so code outside the form names it
    ''' frmFornitoriOrdini.ArticoliRalveRix. Each instance is one element of an order's articoli
    ''' array.
    ''' </summary>
    Public Class ArticoliRalveRix
        ''' <summary>
        ''' The four identifier fields are kept as strings, so no numeric parsing or format check
        ''' happens when they are set.
        ''' </summary>
        Private _guid As String
        Private _id_categoria As String
        Private _id_articolo As String
        Private _id_reparto As String

        Private _codice As String
        Private _articolo As String
        Private _quantita As Decimal
        Private _prezzo As Decimal
        ''' <summary>
        ''' importo is not derived from quantita and prezzo. With quantita 3 and prezzo 2.50,
        ''' importo stays 0 until it is set explicitly, so any code that relies on it must assign
        ''' it.
        ''' </summary>
        Private _importo As Decimal

        ''' <summary>
        ''' Unlike the order's Decimal ordine_iva, this line-level iva is a String. Any arithmetic
        ''' with it requires the caller to convert it and to handle text that is empty or not a
        ''' number.
        ''' </summary>
        Private _iva As String
        Private _note As String

        Public Property guid() As String
            Get
                Return Me._guid
            End Get
            Set(ByVal value As String)
                Me._guid = value
            End Set
        End Property

        Public Property id_categoria() As String
            Get
                Return Me._id_categoria
            End Get
            Set(ByVal value As String)
                Me._id_categoria = value
            End Set
        End Property

        Public Property id_articolo() As String
            Get
                Return Me._id_articolo
            End Get
            Set(ByVal value As String)
                Me._id_articolo = value
            End Set
        End Property

        Public Property id_reparto() As String
            Get
                Return Me._id_reparto
            End Get
            Set(ByVal value As String)
                Me._id_reparto = value
            End Set
        End Property

        Public Property codice() As String
            Get
                Return Me._codice
            End Get
            Set(ByVal value As String)
                Me._codice = value
            End Set
        End Property

        Public Property articolo() As String
            Get
                Return Me._articolo
            End Get
            Set(ByVal value As String)
                Me._articolo = value
            End Set
        End Property

        Public Property quantita() As Decimal
            Get
                Return Me._quantita
            End Get
            Set(ByVal value As Decimal)
                Me._quantita = value
            End Set
        End Property

        Public Property prezzo() As Decimal
            Get
                Return Me._prezzo
            End Get
            Set(ByVal value As Decimal)
                Me._prezzo = value
            End Set
        End Property

        ''' <summary>
        ''' The getter returns whatever was last assigned, or 0 for a new line. Totals built by
        ''' summing importo across articoli therefore count unset lines as zero.
        ''' </summary>
        Public Property importo() As Decimal
            Get
                Return Me._importo
            End Get
            Set(ByVal value As Decimal)
                Me._importo = value
            End Set
        End Property

        Public Property iva() As String
            Get
                Return Me._iva
            End Get
            Set(ByVal value As String)
                Me._iva = value
            End Set
        End Property

        Public Property note() As String
            Get
                Return Me._note
            End Get
            Set(ByVal value As String)
                Me._note = value
            End Set
        End Property
    End Class
End Class
