' Describes the XML messages for a status request and reply, an occupy reply and a release request
' and reply, plus the completion arguments for thirty asynchronous calls. The request and response
' classes are plain property bags that System.Xml.Serialization turns into and out of elements in
' one shared XML namespace; their attributes decide element form, array wrapping and the
' integer-typed result attribute. StatusResponseType nests a RequireVerifyInfosType, which holds
' three arrays of verification entries. Each completion class keeps the object array handed to its
' constructor and returns its first slot, cast to the matching response type, but only after the
' base class has checked for an error or a cancellation.
Imports System.CodeDom.Compiler
Namespace com.glory.fcc.service

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Partial Public Class RequireVerifyInfosType

        ''' <summary>
        ''' Backing array for the denomination entries. The serializer writes it inside a
        ''' RequireVerifyDenominationInfos wrapper element, with one RequireVerifyDenomination child
        ''' per item. A value of Nothing leaves the wrapper out of the XML entirely, while an empty
        ''' array produces an empty wrapper element.
        ''' </summary>
        Private requireVerifyDenominationInfosField() As RequireVerifyDenominationType

        ''' <summary>
        ''' Wrapped the same way for collection container entries. Because the item attribute sets
        ''' IsNullable to False, a Nothing entry inside the array gets no element at all, rather
        ''' than an xsi:nil element.
        ''' </summary>
        Private requireVerifyCollectionContainerInfosField() As RequireVerifyCollectionContainerType

        ''' <summary>
        ''' Third wrapped list, for mix stacker entries; the wrapper and item names come from the
        ''' attributes on the property, not from this field's name.
        ''' </summary>
        Private requireVerifyMixStackerInfosField() As RequireVerifyMixStackerType

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
         System.Xml.Serialization.XmlArrayItemAttribute("RequireVerifyDenomination", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=False)> _
        Public Property RequireVerifyDenominationInfos() As RequireVerifyDenominationType()
            Get
                ' Returns the stored array itself, so a caller that edits its elements changes
                ' what will later be serialized.
                Return Me.requireVerifyDenominationInfosField
            End Get
            Set(ByVal value As RequireVerifyDenominationType())
                ' Stores the caller's array reference without copying or checking it; Nothing is
                ' allowed and simply drops the wrapper from the output.
                Me.requireVerifyDenominationInfosField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
         System.Xml.Serialization.XmlArrayItemAttribute("RequireVerifyCollectionContainer", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=False)> _
        Public Property RequireVerifyCollectionContainerInfos() As RequireVerifyCollectionContainerType()
            Get
                ' Getter for the container list; like the other two, it may return Nothing when
                ' the wrapper was absent from the received XML.
                Return Me.requireVerifyCollectionContainerInfosField
            End Get
            Set(ByVal value As RequireVerifyCollectionContainerType())
                ' Accepts any array, including one with Nothing items, which the serializer skips
                ' on output.
                Me.requireVerifyCollectionContainerInfosField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
         System.Xml.Serialization.XmlArrayItemAttribute("RequireVerifyMixStacker", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=False)> _
        Public Property RequireVerifyMixStackerInfos() As RequireVerifyMixStackerType()
            Get
                ' Returns the mix stacker array as stored, with no defensive copy.
                Return Me.requireVerifyMixStackerInfosField
            End Get
            Set(ByVal value As RequireVerifyMixStackerType())
                ' Replacing the array here is the only way this class changes the mix stacker
                ' list.
                Me.requireVerifyMixStackerInfosField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
     System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Partial Public Class StatusResponseType

        ''' <summary>
        ''' Written as an Id element. No Form is given, so the element takes the type's XML
        ''' namespace, unlike the Unqualified elements further down; renaming or retyping this
        ''' property changes the wire format.
        ''' </summary>
        Private idField As String

        ''' <summary>
        ''' Kept as text, so any numbering format passes through unchanged; nothing in this class
        ''' checks that it is numeric or that it matches the SeqNo of the request.
        ''' </summary>
        Private seqNoField As String

        ''' <summary>
        ''' User name echoed in the reply, stored as plain text.
        ''' </summary>
        Private userField As String

        ''' <summary>
        ''' Caller-chosen identifier carried through as text.
        ''' </summary>
        Private customIdField As String

        ''' <summary>
        ''' Nested status object, emitted as an unqualified Status element with no namespace. When
        ''' it is Nothing, the serializer omits the element.
        ''' </summary>
        Private statusField As StatusType

        ''' <summary>
        ''' Cash contents object. Like Status, it is unqualified and is left out when Nothing.
        ''' </summary>
        Private cashField As CashType

        ''' <summary>
        ''' Holds the three verification lists described by RequireVerifyInfosType; Nothing removes
        ''' the whole RequireVerifyInfos element.
        ''' </summary>
        Private requireVerifyInfosField As RequireVerifyInfosType

        ''' <summary>
        ''' String backing for the result attribute; it keeps the exact text received rather than a
        ''' parsed number.
        ''' </summary>
        Private resultField As String

        '''<remarks/>
        Public Property Id() As String
            Get
                ' Plain accessor with no validation; an empty string and Nothing are both returned
                ' as stored.
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        '''<remarks/>
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                ' Setting SeqNo does not touch any other field; keeping it in step with the
                ' request is the caller's job.
                Me.seqNoField = value
            End Set
        End Property

        '''<remarks/>
        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set(ByVal value As String)
                Me.userField = value
            End Set
        End Property

        '''<remarks/>
        Public Property CustomId() As String
            Get
                Return Me.customIdField
            End Get
            Set(ByVal value As String)
                Me.customIdField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
        Public Property Status() As StatusType
            Get
                ' Returns the status object by reference, so changes to its members show up in
                ' later serialization.
                Return Me.statusField
            End Get
            Set(ByVal value As StatusType)
                Me.statusField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
        Public Property Cash() As CashType
            Get
                Return Me.cashField
            End Get
            Set(ByVal value As CashType)
                Me.cashField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
        Public Property RequireVerifyInfos() As RequireVerifyInfosType
            Get
                ' May be Nothing when the reply carried no RequireVerifyInfos element.
                Return Me.requireVerifyInfosField
            End Get
            Set(ByVal value As RequireVerifyInfosType)
                Me.requireVerifyInfosField = value
            End Set
        End Property

        ''' <summary>
        ''' The lower-case property name becomes the attribute name "result". Qualified puts the
        ''' attribute in the type's namespace, so it is written with a prefix, and DataType integer
        ''' declares it as an xsd:integer. The value still stays a String, so the text is not
        ''' converted to a number, and callers must parse it before comparing codes.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
        Public Property result() As String
            Get
                ' Returns the raw attribute text; Nothing here means the reply had no result
                ' attribute.
                Return Me.resultField
            End Get
            Set(ByVal value As String)
                ' No range or format check happens on assignment, so a non-numeric string would be
                ' written out as is.
                Me.resultField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"), _
     System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> _
    Partial Public Class StatusRequestType

        ''' <summary>
        ''' Request identifier, written as a namespace-qualified Id element, just like the response
        ''' fields.
        ''' </summary>
        Private idField As String

        Private seqNoField As String

        ''' <summary>
        ''' Session identifier sent with the request; this class does not check whether it is empty.
        ''' </summary>
        Private sessionIDField As String

        ''' <summary>
        ''' Backs the Option element. The property below is bracketed because Option is a Visual
        ''' Basic keyword; the brackets do not appear in the XML element name.
        ''' </summary>
        Private optionField As StatusOptionType

        ''' <summary>
        ''' Optional RequireVerification element, unqualified like Option; leaving it Nothing drops
        ''' the element from the request.
        ''' </summary>
        Private requireVerificationField As RequireVerificationType

        '''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        '''<remarks/>
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        '''<remarks/>
        Public Property SessionID() As String
            Get
                ' Returns the session string as stored, with no trimming.
                Return Me.sessionIDField
            End Get
            Set(ByVal value As String)
                Me.sessionIDField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
        Public Property [Option]() As StatusOptionType
            Get
                ' Returns the option object by reference, not as a copy.
                Return Me.optionField
            End Get
            Set(ByVal value As StatusOptionType)
                Me.optionField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
        Public Property RequireVerification() As RequireVerificationType
            Get
                ' Nothing is a valid result and means the element is not sent.
                Return Me.requireVerificationField
            End Get
            Set(ByVal value As RequireVerificationType)
                Me.requireVerificationField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Partial Public Class ReleaseResponseType

        ''' <summary>
        ''' The release reply has the same identifying fields as the status reply but no Status,
        ''' Cash or verification payload; only the result attribute reports the outcome.
        ''' </summary>
        Private idField As String

        Private seqNoField As String

        Private userField As String

        Private customIdField As String

        ''' <summary>
        ''' Text form of the integer-typed result attribute, so the caller has to parse it.
        ''' </summary>
        Private resultField As String

        ''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        ''<remarks/>
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        ''<remarks/>
        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set(ByVal value As String)
                Me.userField = value
            End Set
        End Property

        ''<remarks/>
        Public Property CustomId() As String
            Get
                Return Me.customIdField
            End Get
            Set(ByVal value As String)
                Me.customIdField = value
            End Set
        End Property

        ''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property result() As String
            Get
                ' Same Qualified, integer-typed attribute as in StatusResponseType, so the two
                ' replies can be read the same way.
                Return Me.resultField
            End Get
            Set(ByVal value As String)
                Me.resultField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Partial Public Class ReleaseRequestType

        ''' <summary>
        ''' The release request carries only identifiers and has no option element.
        ''' </summary>
        Private idField As String

        Private seqNoField As String

        ''' <summary>
        ''' Session identifier the release refers to, kept as plain text.
        ''' </summary>
        Private sessionIDField As String

        ''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        ''<remarks/>
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        ''<remarks/>
        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set(ByVal value As String)
                Me.sessionIDField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9221.0"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Partial Public Class OccupyResponseType

        ''' <summary>
        ''' The occupy reply has exactly the same shape as the release reply: four text elements
        ''' plus a result attribute.
        ''' </summary>
        Private idField As String

        Private seqNoField As String

        Private userField As String

        Private customIdField As String

        ''' <summary>
        ''' Raw result text, converted nowhere in this class.
        ''' </summary>
        Private resultField As String

        ''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        ''<remarks/>
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        ''<remarks/>
        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set(ByVal value As String)
                Me.userField = value
            End Set
        End Property

        ''<remarks/>
        Public Property CustomId() As String
            Get
                Return Me.customIdField
            End Get
            Set(ByVal value As String)
                Me.customIdField = value
            End Set
        End Property

        ''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property result() As String
            Get
                ' Returns the unparsed attribute value, which can be Nothing if the attribute was
                ' missing.
                Return Me.resultField
            End Get
            Set(ByVal value As String)
                Me.resultField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class OccupyOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Holds the results array produced when the asynchronous call finishes. Only slot 0 is
        ''' read below, and it is typed Object so it can hold any reply.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Declared Friend, so only code inside this assembly can build one. The exception, cancel
        ''' flag and user state go to the base class unchanged, and the constructor does not check
        ''' the length of results.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' In Visual Basic the base constructor call has to come first. The base class stores
            ' these values behind its Error, Cancelled and UserState properties, which
            ' RaiseExceptionIfNecessary then reads.
            MyBase.New(exception, cancelled, userState)
            ' Keeps the caller's array by reference; nothing in this class writes the field after
            ' this point.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As OccupyResponseType
            Get
                ' Throws before any cast if the call failed or was cancelled. Error is checked
                ' first and is rethrown wrapped in a TargetInvocationException; after that,
                ' Cancelled raises an InvalidOperationException. Handlers should therefore check
                ' Error before reading Result, or wrap the read in a Try.
                Me.RaiseExceptionIfNecessary
                ' Index 0 must exist and hold an OccupyResponseType or Nothing. An empty array
                ' raises IndexOutOfRangeException, a Nothing array raises NullReferenceException,
                ' and any other type raises InvalidCastException. For example, results = {Nothing}
                ' with no error returns Nothing.
                Return CType(Me.results(0),OccupyResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class ReleaseOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Same layout as the occupy arguments: the array is kept by reference, and only its first
        ''' element is ever read.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As ReleaseResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' A reference conversion, so no new object is built and the caller gets the same
                ' ReleaseResponseType instance that sits in the array.
                Return CType(Me.results(0),ReleaseResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class GetStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As StatusResponseType
            Get
                ' The check runs again on every read, so after a failure each access to Result
                ' throws again, not just the first.
                Me.RaiseExceptionIfNecessary
                ' A successful call can still return a StatusResponseType whose result attribute
                ' the caller must inspect; getting past the exception check says nothing about
                ' that code.
                Return CType(Me.results(0),StatusResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class OpenOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' The results array arrives here untouched; its length is never checked.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As OpenResponseType
            Get
                ' A cancelled open surfaces as an InvalidOperationException here rather than as a
                ' Nothing result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),OpenResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class CloseOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Reference to the results array, which is read only through Result.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As CloseResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts slot 0 to CloseResponseType; if the slot holds a different reply type, the
                ' cast throws InvalidCastException.
                Return CType(Me.results(0),CloseResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class ChangeOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' UserState is kept by the base class, which lets a handler match this completion to
            ' the call that started it when several calls run at once.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As ChangeResponseType
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ChangeResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class ChangeCancelOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the array without inspecting it, so a malformed array only causes an error
            ' later, when Result is read.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As ChangeCancelResponseType
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ChangeCancelResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class StartCashinOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As StartCashinResponseType
            Get
                ' With Error set, this throws even if results also holds an object, so a partial
                ' reply is never returned.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),StartCashinResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class EndCashinOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As EndCashinResponseType
            Get
                ' Runs the same error-then-cancel check as the other completion classes before
                ' touching the array.
                Me.RaiseExceptionIfNecessary
                ' Nothing in slot 0 passes through the cast as Nothing, so callers should test the
                ' EndCashinResponseType for Nothing before using it.
                Return CType(Me.results(0),EndCashinResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class CashinCancelOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As CashinCancelResponseType
            Get
                ' When both Error and Cancelled are set, the error takes precedence and the
                ' TargetInvocationException is thrown.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CashinCancelResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class CashoutOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As CashoutResponseType
            Get
                ' Exception check first; the array is only indexed once no error and no
                ' cancellation are recorded.
                Me.RaiseExceptionIfNecessary
                ' Only the first element matters; any extra entries in results are ignored.
                Return CType(Me.results(0),CashoutResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class InventoryOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The base class receives the same three values that every completion class passes on.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As InventoryResponseType
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),InventoryResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class ResetOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As ResetResponseType
            Get
                ' Reading Result is the single point where a failed reset becomes visible as an
                ' exception.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ResetResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class CollectOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As CollectResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Converts slot 0 to CollectResponseType; a reply of the wrong type raises
                ' InvalidCastException rather than returning Nothing.
                Return CType(Me.results(0),CollectResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class CounterClearOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Friend constructor: code outside this assembly can read these arguments but cannot
        ''' create them.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As CounterClearResponseType
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CounterClearResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class RegisterEventOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As RegisterEventResponseType
            Get
                ' Cancellation raises InvalidOperationException here, so a handler that ignores
                ' Cancelled would see a throw instead of a reply.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RegisterEventResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class UnRegisterEventOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As UnRegisterEventResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the instance stored in the array, not a copy of it.
                Return CType(Me.results(0),UnRegisterEventResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class EventNotificationStatusOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As EventNotificationStatusResponseType
            Get
                ' The same guard as the other completion classes, so the notification status reply
                ' is never returned alongside an error.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EventNotificationStatusResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class LoginUserOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As LoginUserResponseType
            Get
                ' A failed login is reported by throwing here; the reply object is only returned
                ' when Error is Nothing and Cancelled is False.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),LoginUserResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class LogoutUserOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As LogoutUserResponseType
            Get
                ' Checks Error, then Cancelled, before any access to the results array.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),LogoutUserResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class RomVersionOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As RomVersionResponseType
            Get
                ' Returns results(0) as RomVersionResponseType; an empty results array raises
                ' IndexOutOfRangeException here.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RomVersionResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class StartDownloadOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As StartDownloadResponseType
            Get
                ' The exception wrapped by TargetInvocationException is the one passed to the
                ' constructor, available as InnerException.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),StartDownloadResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class StartLogreadOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As StartLogreadResponseType
            Get
                ' Reading Result repeats the check on every call; caching the value in the handler
                ' avoids running the check twice.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),StartLogreadResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class UpdateManualDepositTotalOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As UpdateManualDepositTotalResponseType
            Get
                ' Only reached after the base check passes; slot 0 must hold an
                ' UpdateManualDepositTotalResponseType or Nothing.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UpdateManualDepositTotalResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class RefreshSalesTotalOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As RefreshSalesTotalResponseType
            Get
                ' The same single-slot read as the other completion classes; the other entries in
                ' results are never looked at.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RefreshSalesTotalResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class ReturnCashOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As ReturnCashResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' A wrong-typed slot raises InvalidCastException, while a missing array raises
                ' NullReferenceException.
                Return CType(Me.results(0),ReturnCashResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class EnableDenomOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As EnableDenomResponseType
            Get
                ' Guard first, so the EnableDenom reply is only handed out for a call that
                ' completed normally.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EnableDenomResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class DisableDenomOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As DisableDenomResponseType
            Get
                ' Error takes precedence over Cancelled, as in every completion class here.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),DisableDenomResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class PowerControlOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As PowerControlResponseType
            Get
                ' If results is Nothing and no error was recorded, the index on the next line
                ' raises NullReferenceException.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),PowerControlResponseType)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class AdjustTimeOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As AdjustTimeResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Last of the thirty identical completion patterns: slot 0 is cast to
                ' AdjustTimeResponseType, and Nothing is passed through unchanged.
                Return CType(Me.results(0),AdjustTimeResponseType)
            End Get
        End Property
    End Class

End Namespace
