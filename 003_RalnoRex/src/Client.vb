' Holds one client record read from or written to JSON, with each property bound to its snake_case
' key by a Newtonsoft.Json attribute; the class has no behaviour of its own.
Imports Newtonsoft.Json
Public Class Client
    <JsonProperty("id")> Public Property Id As String
    <JsonProperty("type")> Public Property Type As String
    <JsonProperty("name")> Public Property Name As String
    <JsonProperty("first_name")> Public Property FirstName As String
    <JsonProperty("last_name")> Public Property LastName As String
    <JsonProperty("email")> Public Property Email As String
    <JsonProperty("country")> Public Property Country As String
    <JsonProperty("state")> Public Property State As String
    <JsonProperty("city")> Public Property City As String
    <JsonProperty("address")> Public Property Address As String
    ''' <summary>
    ''' Coordinates are kept as strings, so the JSON text passes through unchanged and any numeric
    ''' use needs parsing by the caller.
    ''' </summary>
    <JsonProperty("latitude")> Public Property Latitude As String
    <JsonProperty("longitude")> Public Property Longitude As String
    <JsonProperty("phone")> Public Property Phone As String
    <JsonProperty("postcode")> Public Property Postcode As String
    <JsonProperty("vat_code")> Public Property VatCode As String
    <JsonProperty("tax_code")> Public Property TaxCode As String
    <JsonProperty("sdi")> Public Property Sdi As String
    <JsonProperty("pec")> Public Property Pec As String
    <JsonProperty("locale")> Public Property Locale As String
    <JsonProperty("notes")> Public Property Notes As String
    ''' <summary>
    ''' These flag- and score-like values are also plain strings, not Boolean or numeric types.
    ''' </summary>
    <JsonProperty("newsletter")> Public Property Newsletter As String
    <JsonProperty("is_blacklist")> Public Property IsBlacklist As String
    <JsonProperty("rating")> Public Property Rating As String
    ''' <summary>
    ''' The only non-string property; because it is nullable, a missing or null birthday
    ''' deserializes to Nothing.
    ''' </summary>
    <JsonProperty("birthday")> Public Property Birthday As DateTime?

End Class
