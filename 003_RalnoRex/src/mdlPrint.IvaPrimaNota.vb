' Builds a VAT summary table for a prima nota invoice print by bucketing article rows into the
' fixed rates 0, 4, 5, 10 and 22. For each rate it sums the taxable amounts and the VAT. It then
' takes any discount off the 10% bucket. Finally it emits one row per non-empty rate.
Partial Module mdlPrint

    Public Function getDataTableIvaFatturaPrimaNota(ByRef oTableArticoli As DataTable, Optional ByVal nSconto As Decimal = 0) As DataTable

        Dim oTable As New DataTable

        Dim aliquota As Integer = 0

        Dim aliq0 As Decimal = 0
        Dim ivaOri0 As Decimal = 0

        Dim aliq4 As Decimal = 0
        Dim ivaOri4 As Decimal = 0

        Dim aliq5 As Decimal = 0
        Dim ivaOri5 As Decimal = 0

        Dim aliq10 As Decimal = 0
        Dim ivaOri10 As Decimal = 0

        Dim aliq22 As Decimal = 0
        Dim ivaOri22 As Decimal = 0

        oTable.Columns.Add("Aliquota", Type.GetType("System.Decimal"))
        oTable.Columns.Add("Imponibile", Type.GetType("System.Decimal"))
        oTable.Columns.Add("Iva", Type.GetType("System.Decimal"))
        oTable.Columns.Add("Totale", Type.GetType("System.Decimal"))

        For Each r As DataRow In oTableArticoli.Rows

            ' CInt rounds half to even, so a rate of 4.5 becomes 4. A row whose rate is none of
            ' the five values falls through every If below and is left out of the table.
            aliquota = CInt(r.Item("aliquota"))
            Dim totale As Decimal = CDec(r.Item("importo"))

            If aliquota = 0 Then

                aliq0 += totale
                ' VAT is importo times rate over 100, so 100 at 22 adds 22. The 0% bucket
                ' therefore only ever accumulates zero VAT.
                ivaOri0 += (totale * aliquota) / 100

            End If

            If aliquota = 4 Then
                aliq4 += totale
                ivaOri4 += (totale * aliquota) / 100

            End If

            If aliquota = 5 Then
                aliq5 += totale
                ivaOri5 += (totale * aliquota) / 100

            End If

            If aliquota = 10 Then
                aliq10 += totale
                ivaOri10 += (totale * aliquota) / 100

            End If

            If aliquota = 22 Then
                aliq22 += totale
                ivaOri22 += (totale * aliquota) / 100

            End If

        Next

        ' The whole discount goes negative into the 10% bucket. With no 10% articles, this leaves
        ' a 10% row with a negative taxable amount.
        If nSconto > 0 Then
            'già escluso iva c'è bisogno di toglierlo su sconto che va detratto alla tot iva ed aliq
            aliq10 += (Math.Abs(nSconto) * -1)
            ivaOri10 += mdlGenerale.getIvaDaPrezzo((Math.Abs(nSconto) * -1), 10)

        End If

        ' Only VAT is rounded to two decimals, half to even, so 2.345 becomes 2.34.
        ivaOri0 = Math.Round(ivaOri0, 2, MidpointRounding.ToEven)
        ivaOri4 = Math.Round(ivaOri4, 2, MidpointRounding.ToEven)
        ivaOri5 = Math.Round(ivaOri5, 2, MidpointRounding.ToEven)
        ivaOri10 = Math.Round(ivaOri10, 2, MidpointRounding.ToEven)
        ivaOri22 = Math.Round(ivaOri22, 2, MidpointRounding.ToEven)

        ' Rates whose taxable sum is zero add no row, so empty input returns only the four
        ' columns.
        If aliq0 <> 0 Then

            oTable.Rows.Add(0, aliq0, ivaOri0, aliq0 + ivaOri0)
        End If

        If aliq4 <> 0 Then

            oTable.Rows.Add(4, aliq4, ivaOri4, aliq4 + ivaOri4)
        End If

        If aliq5 <> 0 Then

            oTable.Rows.Add(5, aliq5, ivaOri5, aliq5 + ivaOri5)
        End If

        If aliq10 <> 0 Then

            oTable.Rows.Add(10, aliq10, ivaOri10, aliq10 + ivaOri10)
        End If

        If aliq22 <> 0 Then

            oTable.Rows.Add(22, aliq22, ivaOri22, aliq22 + ivaOri22)
        End If

        Return oTable

    End Function

End Module
