' Maps a paged reservations JSON reply onto typed objects that Newtonsoft.Json fills during
' deserialization. The outer ReservationsResponse carries the status fields and wraps
' ReservationsData, whose own "data" array holds the Reservation records beside the pagination
' links and meta. Each Reservation nests its per-date amounts, its internal notes and the related
' unit, source, room type, client and property objects. The classes hold no logic: each
' JsonProperty attribute binds a property to its exact JSON key, so renaming a property keeps
' binding intact but changing a key string breaks it.
Imports Newtonsoft.Json

Public Class ReservationsResponse
    <JsonProperty("success")>
    Public Property Success As Boolean

    ''' <summary>
    ''' Holds the page wrapper, so the reservation list itself is reached as response.Data.Data.
    ''' </summary>
    <JsonProperty("data")>
    Public Property Data As ReservationsData

    <JsonProperty("code")>
    Public Property Code As Integer

    <JsonProperty("status")>
    Public Property Status As Integer
End Class

Public Class ReservationsData

    ''' <summary>
    ''' Stays Nothing if the JSON omits "data" or sends null; an empty JSON array yields an empty
    ''' list.
    ''' </summary>
    <JsonProperty("data")>
    Public Property Data As List(Of Reservation)

    <JsonProperty("links")>
    Public Property Links As PaginationLinks

    <JsonProperty("meta")>
    Public Property Meta As PaginationMeta

End Class

Public Class Reservation

    <JsonProperty("id")>
    Public Property Id As String

    ''' <summary>
    ''' Identifier fields are strings, so ids sent as JSON numbers are converted to their text by
    ''' Newtonsoft.Json.
    ''' </summary>
    <JsonProperty("property_id")>
    Public Property PropertyId As String

    <JsonProperty("room_type_id")>
    Public Property RoomTypeId As String

    <JsonProperty("client_id")>
    Public Property ClientId As String

    <JsonProperty("unit_id")>
    Public Property UnitId As String

    <JsonProperty("source_id")>
    Public Property SourceId As String

    <JsonProperty("split_reservation_id")>
    Public Property SplitReservationId As String

    <JsonProperty("res_id")>
    Public Property ResId As String

    <JsonProperty("status")>
    Public Property Status As String

    <JsonProperty("guest_status")>
    Public Property GuestStatus As String

    <JsonProperty("type")>
    Public Property Type As String

    <JsonProperty("payment_method")>
    Public Property PaymentMethod As String

    ''' <summary>
    ''' StartDate and EndDate are non-nullable, so a JSON null here makes Newtonsoft.Json throw
    ''' during deserialization, unlike the nullable timestamps further down.
    ''' </summary>
    <JsonProperty("start_date")>
    Public Property StartDate As Date

    <JsonProperty("end_date")>
    Public Property EndDate As Date

    <JsonProperty("given_name")>
    Public Property GivenName As String

    <JsonProperty("family_name")>
    Public Property FamilyName As String

    ''' <summary>
    ''' Money values are kept as strings, so arithmetic needs parsing first, where the culture
    ''' decides the decimal separator unless the invariant culture is used.
    ''' </summary>
    <JsonProperty("amount")>
    Public Property Amount As String

    <JsonProperty("discount")>
    Public Property Discount As String

    <JsonProperty("total_gross")>
    Public Property TotalGross As String

    <JsonProperty("payment")>
    Public Property Payment As String

    <JsonProperty("to_pay")>
    Public Property ToPay As String

    <JsonProperty("extras")>
    Public Property Extras As String

    <JsonProperty("revenue_share")>
    Public Property RevenueShare As String

    <JsonProperty("city_tax")>
    Public Property CityTax As String

    <JsonProperty("cleaning_fee")>
    Public Property CleaningFee As String

    <JsonProperty("ota_fee")>
    Public Property OtaFee As String

    <JsonProperty("currency")>
    Public Property Currency As String

    ''' <summary>
    ''' Nullable TimeSpan, so a missing or null time stays Nothing; a value such as "14:30:00"
    ''' parses to 14 hours 30 minutes.
    ''' </summary>
    <JsonProperty("arrival_time")>
    Public Property ArrivalTime As TimeSpan?

    <JsonProperty("checkout_time")>
    Public Property CheckoutTime As TimeSpan?

    <JsonProperty("guests")>
    Public Property Guests As String

    <JsonProperty("children")>
    Public Property Children As String

    <JsonProperty("infants")>
    Public Property Infants As String

    <JsonProperty("meal_plan")>
    Public Property MealPlan As String

    ''' <summary>
    ''' Flag fields are strings rather than Boolean, so comparisons must match the exact text the
    ''' service sends.
    ''' </summary>
    <JsonProperty("is_ciaobooking")>
    Public Property IsCiaobooking As String

    <JsonProperty("is_split")>
    Public Property IsSplit As String

    <JsonProperty("is_hidden")>
    Public Property IsHidden As String

    <JsonProperty("is_checkin_completed")>
    Public Property IsCheckinCompleted As String

    <JsonProperty("is_dont_move")>
    Public Property IsDontMove As String

    <JsonProperty("is_refundable")>
    Public Property IsRefundable As String

    <JsonProperty("ota_note")>
    Public Property OtaNote As String

    ''' <summary>
    ''' The internal note is a JSON object whose "notes" array holds NoteItem entries, not a plain
    ''' string like the other note fields.
    ''' </summary>
    <JsonProperty("internal_note")>
    Public Property InternalNote As InternalNote

    <JsonProperty("service_note")>
    Public Property ServiceNote As String

    <JsonProperty("block_reason")>
    Public Property BlockReason As String

    <JsonProperty("ref")>
    Public Property Ref As String

    <JsonProperty("color")>
    Public Property Color As String

    <JsonProperty("pin")>
    Public Property Pin As String

    <JsonProperty("flight_number")>
    Public Property FlightNumber As String

    <JsonProperty("expired_at")>
    Public Property ExpiredAt As Date?

    <JsonProperty("created_at")>
    Public Property CreatedAt As Date?

    <JsonProperty("updated_at")>
    Public Property UpdatedAt As Date?

    <JsonProperty("created_by")>
    Public Property CreatedBy As String

    <JsonProperty("updated_by")>
    Public Property UpdatedBy As String

    ''' <summary>
    ''' One ReservationAmountDetail per dated entry; unlike Amount above, these amounts are typed as
    ''' Decimal.
    ''' </summary>
    <JsonProperty("reservation_amount_details")>
    Public Property ReservationAmountDetails As List(Of ReservationAmountDetail)

    <JsonProperty("unit")>
    Public Property Unit As Unit

    <JsonProperty("source")>
    Public Property Source As Source

    <JsonProperty("room_type")>
    Public Property RoomType As RoomType

    <JsonProperty("client")>
    Public Property Client As Client

    ''' <summary>
    ''' Brackets escape the Visual Basic keyword Property so it can serve as a property name; [Date]
    ''' below is escaped the same way.
    ''' </summary>
    <JsonProperty("property")>
    Public Property [Property] As PropertyInfoReservation

End Class

Public Class ReservationAmountDetail
    ''' <summary>
    ''' ReservationId is a Long while Reservation.Id is a String, so matching a detail to its
    ''' reservation needs a conversion.
    ''' </summary>
    <JsonProperty("reservation_id")>
    Public Property ReservationId As Long

    <JsonProperty("date")>
    Public Property [Date] As Date

    <JsonProperty("amount")>
    Public Property Amount As Decimal
End Class

Public Class InternalNote

    <JsonProperty("notes")>
    Public Property Notes As List(Of NoteItem)

End Class

Public Class NoteItem

    <JsonProperty("note")>
    Public Property Note As String

    ''' <summary>
    ''' Nullable, so a missing or null JSON timestamp leaves it Nothing.
    ''' </summary>
    <JsonProperty("timestamp")>
    Public Property Timestamp As DateTime?

    <JsonProperty("user_id")>
    Public Property UserId As String

    <JsonProperty("user_name")>
    Public Property UserName As String

End Class
