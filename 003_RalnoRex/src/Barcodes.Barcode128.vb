' Code 128 barcode drawn as a bitmap for the label printer (mdlPrint.IvaManualeEtichetta). The
' program uses this GDI class without its source; it draws through ZXing.Net.
Namespace Barcodes

    Public Class Barcode128

        Public Enum BCEncoding
            Code128A
            Code128B
            Code128C
        End Enum

        Private ReadOnly m_show_text As Boolean

        Public Sub New(ByVal encoding As BCEncoding, ByVal showText As Boolean)
            m_show_text = showText
        End Sub

        ''' <summary>Draws the code in a bitmap of the given height and width.</summary>
        Public Function DrawBarCode(ByVal text As String, ByVal height As Integer, ByVal width As Integer) As System.Drawing.Image
            Dim writer As New ZXing.BarcodeWriter With {.Format = ZXing.BarcodeFormat.CODE_128}
            writer.Options = New ZXing.Common.EncodingOptions With {.Height = height, .Width = width, .Margin = 0, .PureBarcode = Not m_show_text}
            Return writer.Write(text)
        End Function

    End Class

End Namespace
