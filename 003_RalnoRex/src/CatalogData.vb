''' <summary>
''' Holds a catalogue as plain data objects, where each class keeps private fields behind get/set
''' properties that have no checks, conversions or other logic. CatalogData gathers arrays of
''' variants, categories, products, option lists and deals. The CatalogHubriseCreate and
''' CatalogHubriseUpdate wrappers each carry one CatalogData under data, and the create form also
''' adds a name. Each Product owns an array of Sku. Each deal owns one Restrictions object and an
''' array of Line entries, and each line lists SkuDeals. Fields ending in ref hold plain strings,
''' and nothing here looks them up or checks that they match another object's ref.
''' </summary>
Public Class PriceOverrides


End Class


Public Class Product

    ''' <summary>
    ''' Kept as a plain string, and nothing here requires it to be non-empty or unique among
    ''' products.
    ''' </summary>
    Private _ref As String
    Private _category_ref As String
    Private _name As String
    Private _description As String
    ''' <summary>
    ''' Arrays are stored by reference, so the getter hands back the same array the setter received,
    ''' and a caller that changes an element changes this product's data.
    ''' </summary>
    Private _image_ids() As String
    ''' <summary>
    ''' An unset array stays Nothing rather than empty, so code that reads skus must handle Nothing
    ''' as well as a zero-length array.
    ''' </summary>
    Private _skus() As Sku

    Public Property [ref] As String
        Get
            Return _ref
        End Get
        Set(value As String)
            _ref = value
        End Set
    End Property
    Public Property [category_ref] As String
        Get
            Return _category_ref
        End Get
        Set(value As String)
            _category_ref = value
        End Set
    End Property
    Public Property name As String
        Get
            Return _name
        End Get
        Set(value As String)
            _name = value
        End Set
    End Property
    Public Property description As String
        Get
            Return _description
        End Get
        Set(value As String)
            _description = value
        End Set
    End Property
    Public Property [image_ids] As String()
        Get
            Return _image_ids
        End Get
        Set(value As String())
            _image_ids = value
        End Set
    End Property
    Public Property [skus] As Sku()
        Get
            Return _skus
        End Get
        Set(value As Sku())
            _skus = value
        End Set
    End Property

End Class

Public Class Options

    Private _name As String
    Private _ref As String
    ''' <summary>
    ''' The price is held as text, and nothing in this class parses or validates it, so any format
    ''' rule is left to the code that fills it.
    ''' </summary>
    Private _price As String
    Private _default As Boolean

    Public Property name As String
        Get
            Return _name
        End Get
        Set(value As String)
            _name = value
        End Set
    End Property


    Public Property [ref] As String
        Get
            Return _ref
        End Get
        Set(value As String)
            _ref = value

        End Set
    End Property


    Public Property [price] As String
        Get
            Return _price
        End Get
        Set(value As String)
            _price = value
        End Set
    End Property


    ''' <summary>
    ''' The brackets are required because Default is a Visual Basic keyword, and the property is
    ''' still named default. When unset it is False.
    ''' </summary>
    Public Property [default] As Boolean
        Get
            Return _default
        End Get
        Set(value As Boolean)
            _default = value
        End Set
    End Property

End Class

Public Class OptionsList
    Private _ref As String
    Private _name As String
    ''' <summary>
    ''' This is an Integer, so an unset list reads 0, and nothing ties it to max_selections or to
    ''' the number of options.
    ''' </summary>
    Private _min_selections As Integer
    Private _max_selections
    Private _options() As Options

    Public Property [ref] As String
        Get
            Return _ref
        End Get
        Set(value As String)
            _ref = value
        End Set
    End Property

    Public Property name As String
        Get
            Return _name
        End Get
        Set(value As String)
            _name = value
        End Set
    End Property


    Public Property [min_selections] As Integer
        Get
            Return _min_selections
        End Get
        Set(value As Integer)
            _min_selections = value
        End Set
    End Property

    Public Property [max_selections]
        Get
            Return _max_selections
        End Get
        Set(value)
            _max_selections = value
        End Set
    End Property

    Public Property [options] As Options()
        Get
            Return _options
        End Get
        Set(value As Options())
            ' Assigning replaces the whole options array, and the setter does not compare its
            ' length with min_selections or max_selections.
            _options = value
        End Set
    End Property

End Class

Public Class Charge


End Class

Public Class CatalogData

    ''' <summary>
    ''' Typed as the Variants class, and like every array here it starts as Nothing until it is
    ''' assigned.
    ''' </summary>
    Private _variants() As Variants
    Private _categories() As Category
    Private _products() As Product
    Private _option_lists() As OptionsList
    Private _deals() As Deals

    ''' <summary>
    ''' Each property returns the stored array itself, and assigning a new array replaces the whole
    ''' list rather than merging into it.
    ''' </summary>
    Public Property [variants] As Variants()
        Get
            Return _variants
        End Get
        Set(value As Variants())
            _variants = value
        End Set
    End Property
    Public Property [categories] As Category()
        Get
            Return _categories
        End Get
        Set(value As Category())
            _categories = value
        End Set
    End Property

    Public Property [products] As Product()
        Get
            Return _products
        End Get
        Set(value As Product())
            _products = value
        End Set
    End Property

    Public Property [option_lists] As OptionsList()
        Get
            Return _option_lists
        End Get
        Set(value As OptionsList())
            _option_lists = value
        End Set
    End Property


    Public Property [deals] As Deals()
        Get
            Return _deals
        End Get
        Set(value As Deals())
            _deals = value
        End Set
    End Property

End Class


Public Class CatalogHubriseUpdate

    ''' <summary>
    ''' Holds a reference to the CatalogData, so later changes to that object are visible through
    ''' this wrapper.
    ''' </summary>
    Private _data As CatalogData

    Public Property [data] As CatalogData
        Get
            Return _data
        End Get
        Set(value As CatalogData)
            _data = value
        End Set
    End Property

End Class

Public Class CatalogHubriseCreate

    ''' <summary>
    ''' Only the create wrapper carries a name, while the update wrapper has data alone.
    ''' </summary>
    Private _name As String
    Private _data As CatalogData

    Public Property [name] As String
        Get
            Return _name
        End Get
        Set(value As String)
            _name = value

        End Set
    End Property

    Public Property [data] As CatalogData
        Get
            Return _data
        End Get
        Set(value As CatalogData)
            _data = value
        End Set
    End Property

End Class


Public Class Restrictions

    ''' <summary>
    ''' Defaults to False, and the other fields keep their values whatever this flag holds, since
    ''' nothing in this class reads it.
    ''' </summary>
    Private _enabled As Boolean
    Private _variant_refs As String()
    Private _dow As String
    ''' <summary>
    ''' Times are strings, unlike the DateTime dates below, and nothing compares start_time with
    ''' end_time or start_date with end_date.
    ''' </summary>
    Private _start_time As String
    Private _end_time As String
    ''' <summary>
    ''' DateTime is a value type, so an unset start or end date reads as DateTime.MinValue rather
    ''' than Nothing, and a reader cannot tell "not set" apart from that value.
    ''' </summary>
    Private _start_date As DateTime
    Private _end_date As DateTime
    ''' <summary>
    ''' The amount and the per-order and per-customer limits are strings as well, so an empty or
    ''' non-numeric value is stored without complaint.
    ''' </summary>
    Private _min_order_amount As String
    Private _max_per_order As String
    Private _max_per_customer As String


    Public Property [enabled] As Boolean
        Get
            Return _enabled

        End Get
        Set(value As Boolean)
            _enabled = value
        End Set
    End Property

    Public Property [variant_refs] As String()
        Get
            Return _variant_refs
        End Get
        Set(value As String())
            _variant_refs = value
        End Set
    End Property

    Public Property [dow] As String
        Get
            Return _dow
        End Get
        Set(value As String)
            _dow = value
        End Set
    End Property

    Public Property [start_time] As String
        Get
            Return _start_time
        End Get
        Set(value As String)
            _start_time = value
        End Set
    End Property

    Public Property [end_time] As String
        Get
            Return _end_time
        End Get
        Set(value As String)
            _end_time = value
        End Set
    End Property
    Public Property [start_date] As DateTime
        Get
            Return _start_date
        End Get
        Set(value As DateTime)
            _start_date = value
        End Set
    End Property
    Public Property [end_date] As DateTime
        Get
            Return _end_date
        End Get
        Set(value As DateTime)
            _end_date = value
        End Set
    End Property
    Public Property [min_order_amount] As String
        Get
            Return _min_order_amount
        End Get
        Set(value As String)
            _min_order_amount = value
        End Set
    End Property
    Public Property [max_per_order] As String
        Get
            Return _max_per_order
        End Get
        Set(value As String)
            _max_per_order = value
        End Set
    End Property
    Public Property [max_per_customer] As String
        Get
            Return _max_per_customer
        End Get
        Set(value As String)
            _max_per_customer = value
        End Set
    End Property
End Class


Public Class SkuDeals

    Private _ref As String
    ''' <summary>
    ''' Stored as text like the other money fields, and no arithmetic happens here.
    ''' </summary>
    Private _extra_charge As String

    Public Property [ref] As String
        Get
            Return _ref
        End Get
        Set(value As String)
            _ref = value
        End Set
    End Property
    Public Property [extra_charge] As String
        Get
            Return _extra_charge
        End Get
        Set(value As String)
            _extra_charge = value
        End Set
    End Property
End Class


Public Class Line
    Private _label As String
    ''' <summary>
    ''' Holds SkuDeals rather than Sku, so a line names its SKUs by ref and extra charge instead of
    ''' holding product Sku objects.
    ''' </summary>
    Private _skus() As SkuDeals
    ''' <summary>
    ''' pricing_effect and pricing_value are two independent strings, and nothing here checks that
    ''' the value suits the effect.
    ''' </summary>
    Private _pricing_effect As String
    Private _pricing_value As String
    Public Property [label] As String
        Get
            Return _label
        End Get
        Set(value As String)
            _label = value
        End Set
    End Property
    Public Property [skus] As SkuDeals()
        Get
            Return _skus
        End Get
        Set(value As SkuDeals())
            _skus = value
        End Set
    End Property
    Public Property [pricing_effect] As String
        Get
            Return _pricing_effect
        End Get
        Set(value As String)
            _pricing_effect = value
        End Set
    End Property
    Public Property [pricing_value] As String
        Get
            Return _pricing_value
        End Get
        Set(value As String)
            _pricing_value = value
        End Set
    End Property
End Class

Public Class Deals
    Private _ref As String
    Private _category_ref As String
    Private _name As String
    Private _description As String
    ''' <summary>
    ''' A single Restrictions object rather than an array, which stays Nothing until it is set.
    ''' </summary>
    Private _restrictions As Restrictions
    Private _tags() As String
    ''' <summary>
    ''' This is an Object array, unlike the String array in Product, so it accepts elements of any
    ''' type and callers must cast them.
    ''' </summary>
    Private _image_ids() As Object
    Private _lines() As Line

    Public Property [ref] As String
        Get
            Return _ref
        End Get
        Set(value As String)
            _ref = value
        End Set
    End Property

    Public Property [category_ref] As String
        Get
            Return _category_ref
        End Get
        Set(value As String)
            _category_ref = value
        End Set
    End Property

    Public Property [name] As String
        Get
            Return _name
        End Get
        Set(value As String)
            _name = value
        End Set
    End Property

    Public Property [description] As String
        Get
            Return _description
        End Get
        Set(value As String)
            _description = value
        End Set
    End Property

    Public Property [restrictions] As Restrictions
        Get
            Return _restrictions
        End Get
        Set(value As Restrictions)
            _restrictions = value
        End Set
    End Property

    Public Property [tags] As String()
        Get
            Return _tags
        End Get
        Set(value As String())
            _tags = value
        End Set
    End Property

    Public Property [image_ids] As Object()
        Get
            Return _image_ids
        End Get
        Set(value As Object())
            _image_ids = value
        End Set
    End Property

    Public Property [lines] As Line()
        Get
            Return _lines
        End Get
        Set(value As Line())
            _lines = value
        End Set
    End Property
End Class

''' <summary>
''' A product variant (skus of Product) and a catalogue category (categories of CatalogData).
''' </summary>
Public Class Sku
End Class

Public Class Category
End Class
