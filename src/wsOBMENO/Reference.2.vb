' Defines the event-argument objects handed to completion handlers of asynchronous web service
' calls, one class per operation, each wrapping the reply as a positional object array. Code in
' the same assembly creates them through the Friend constructor, passing that array together with
' any error, the cancelled flag and the caller's state object. Every getter calls
' RaiseExceptionIfNecessary before reading, so a failed or cancelled call throws on the first
' property read instead of returning data. Slot 0 is an Integer Result in every class, and the
' other slots follow a fixed per-class order that the code filling the array must match.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsOBMENO
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class OBMENO_mFlex_DoTransactionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the reply values in positional order; for this operation the getters read indexes
        ''' 0 through 26, so the array needs at least 27 elements for every property to be readable,
        ''' and a shorter one only fails when a getter past its end is read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend scope keeps construction inside this assembly, so code elsewhere cannot create
        ''' these arguments and can only read them through the properties below.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class stores the error, cancelled flag and user state and exposes them as
            ' Error, Cancelled and UserState; RaiseExceptionIfNecessary in every getter depends on
            ' exactly these stored values.
            MyBase.New(exception, cancelled, userState)
            ' Keeps the caller's array reference itself rather than a copy, so later writes to
            ' that array by its owner show through the getters; a Nothing array is accepted here
            ' and only raises a NullReferenceException when a property is read on a call with no
            ' error and no cancellation.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' Throws a TargetInvocationException wrapping Error when Error is set, otherwise
                ' an InvalidOperationException when Cancelled is true, before the array is
                ' touched. The array is therefore only indexed for a call that succeeded; a
                ' handler that wants to avoid the throw should test Error and Cancelled before
                ' reading any property.
                Me.RaiseExceptionIfNecessary
                ' CType converts the boxed slot at run time: a boxed Integer 42 comes back as 42,
                ' a Nothing slot becomes 0, a numeric string such as "7" is parsed to 7, and a
                ' non-numeric string throws InvalidCastException. A Result of 0 therefore cannot
                ' by itself tell a missing value from a real zero.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property VUID() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' A slot that already holds a String is returned as is and a Nothing slot yields
                ' Nothing, so callers should check for Nothing before calling string methods on
                ' VUID; a boxed number would be converted, for example 5 becoming "5".
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property EntryMode() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' EntryMode sits at index 2 here, and the cancel and retrieve classes below use
                ' this same index, since all three share one 27-slot layout.
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property mNote() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' mNote and cNote are read from indexes 3 and 4 here, while the simple-transaction
                ' class further down reads them from 5 and 6, so the same name does not imply the
                ' same slot across classes.
                Return CType(Me.results(3),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property cNote() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(4),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Status() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Status is slot 5 in this layout but slot 2 in the simple-transaction layout;
                ' code that copies a getter between classes must also change the index.
                Return CType(Me.results(5),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property StatusMessage() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' StatusMessage follows Status directly, at 6 here and at 3 in the
                ' simple-transaction class, so the pair stays adjacent in both layouts.
                Return CType(Me.results(6),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property UID() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' UID at index 7 is a separate slot from VUID at index 1; the two are never
                ' derived from each other here.
                Return CType(Me.results(7),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Mutag() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Mutag, Solek and Manpik occupy 8, 9 and 10 in sequence. Because every getter
                ' uses a fixed index, one missing or extra value earlier in the array shifts all
                ' later reads: with slot 8 dropped, Solek would return the value meant for Manpik
                ' and Manpik the value meant for CardNumber.
                Return CType(Me.results(8),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Solek() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Solek uses the same cast rule as the other text slots, so a Nothing slot returns
                ' Nothing.
                Return CType(Me.results(9),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Manpik() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Manpik at index 10 is distinct from AuthCodeManpik at index 19; each getter
                ' reads only its own slot.
                Return CType(Me.results(10),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property CardNumber() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' CardNumber is index 11 here and index 4 in the simple-transaction class.
                Return CType(Me.results(11),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property TranType() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' TranType is kept as text at index 12 and TranCode separately at index 21;
                ' nothing here relates or validates the two.
                Return CType(Me.results(12),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Amount() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Amount is returned as text with no parsing, rounding or currency handling, so
                ' any caller needing arithmetic must convert it and handle a Nothing or
                ' non-numeric value itself.
                Return CType(Me.results(13),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property CreditTerms() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' CreditTerms is another raw text slot; no set of allowed values is enforced by
                ' this getter.
                Return CType(Me.results(14),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Payments() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Payments, FirstPaymentAmount and OtherPaymentAmount are text at 15, 16 and 17;
                ' no count or sum rule between them is checked here, so any such rule belongs to
                ' the caller.
                Return CType(Me.results(15),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property FirstPaymentAmount() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Read independently of Payments, so a caller can receive a first-payment amount
                ' even where Payments is Nothing.
                Return CType(Me.results(16),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property OtherPaymentAmount() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Last of the three payment slots; index 17 must stay directly after
                ' FirstPaymentAmount to match the array order.
                Return CType(Me.results(17),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property IssuerAuthNum() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' IssuerAuthNum at index 18 is text, so leading zeros in a value such as "000123"
                ' are preserved rather than lost to a numeric conversion.
                Return CType(Me.results(18),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property AuthCodeManpik() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' AuthCodeManpik at 19 is read independently of IssuerAuthNum at 18; either can be
                ' Nothing without affecting the other.
                Return CType(Me.results(19),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Currency() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Currency is a separate text slot and is not combined with Amount here;
                ' interpreting Amount in the right currency is left to the caller.
                Return CType(Me.results(20),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property TranCode() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(21),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property CardName() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' CardName at index 22 is returned unchanged, with no trimming or case handling.
                Return CType(Me.results(22),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ExpDate() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' ExpDate is returned as text and is not parsed into a date, so its format is
                ' whatever the reply carried.
                Return CType(Me.results(23),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property AdditionalInfo() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' AdditionalInfo is slot 24 in this layout but slot 7 in the simple-transaction
                ' layout.
                Return CType(Me.results(24),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property TransResultJSON() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Returned as the raw string; nothing here parses or validates it as JSON, so a
                ' malformed value only fails where the caller parses it.
                Return CType(Me.results(25),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property RetStr() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' RetStr is the highest index, 26, which sets the 27-element minimum for this
                ' layout; an array of 26 elements would let every other getter work and make only
                ' this one throw IndexOutOfRangeException.
                Return CType(Me.results(26),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class OBMENO_mFlex_CancelTransactionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Uses the same 27-slot layout as the transaction class above, slot for slot, so a change
        ''' to one layout must be mirrored here and in the retrieve class to keep the indexes
        ''' aligned.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same construction pattern as above: the base class keeps error, cancelled flag and
        ''' state, and the array is stored by reference.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' As in every class here, the error and cancellation check runs before the Integer
                ' conversion, so a cancelled call throws rather than returning 0.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property VUID() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property EntryMode() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property mNote() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(3),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property cNote() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(4),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Status() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Status at index 5, identical to the transaction class, so handlers can read both
                ' result kinds with the same index assumptions.
                Return CType(Me.results(5),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property StatusMessage() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(6),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property UID() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(7),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Mutag() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(8),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Solek() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(9),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Manpik() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(10),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property CardNumber() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(11),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property TranType() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(12),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Amount() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(13),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property CreditTerms() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(14),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Payments() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(15),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property FirstPaymentAmount() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(16),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property OtherPaymentAmount() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(17),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property IssuerAuthNum() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(18),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property AuthCodeManpik() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(19),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Currency() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(20),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property TranCode() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(21),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property CardName() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(22),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ExpDate() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(23),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property AdditionalInfo() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(24),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property TransResultJSON() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(25),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property RetStr() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 26 again marks the end of the shared layout; this class needs the same
                ' 27-element array.
                Return CType(Me.results(26),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class OBMENO_mFlex_RetrieveTransactionByVUIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Third class with the shared 27-slot layout; the array for a retrieval must be filled in
        ''' exactly the same order as for the transaction and cancel calls.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The reference is stored without a copy or a length check, so a short array is only
            ' detected when an out-of-range getter is read.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Result is converted the same way as in the other classes: Nothing gives 0 and a
                ' numeric string is parsed.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property VUID() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property EntryMode() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property mNote() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(3),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property cNote() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(4),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Status() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(5),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property StatusMessage() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(6),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property UID() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(7),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Mutag() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(8),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Solek() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(9),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Manpik() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(10),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property CardNumber() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(11),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property TranType() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(12),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Amount() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(13),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property CreditTerms() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(14),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Payments() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(15),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property FirstPaymentAmount() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(16),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property OtherPaymentAmount() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(17),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property IssuerAuthNum() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(18),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property AuthCodeManpik() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(19),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Currency() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(20),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property TranCode() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(21),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property CardName() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(22),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ExpDate() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(23),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property AdditionalInfo() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(24),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property TransResultJSON() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(25),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property RetStr() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Highest index of the retrieve layout, matching the other two 27-slot classes.
                Return CType(Me.results(26),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class OBMENO_mFlex_DoSimpleTransactionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Uses a shorter nine-slot layout, indexes 0 through 8, in a different order from the
        ''' 27-slot classes; only Result and VUID keep the same indexes as there.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property VUID() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' VUID at index 1 is the one text slot whose position matches the 27-slot classes.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Status() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Status moves to index 2 here. A getter copied from the larger classes that still
                ' read index 5 would not fail, since slot 5 exists, but would silently return
                ' mNote instead of Status.
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property StatusMessage() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' StatusMessage at 3 keeps its place directly after Status, as in the larger
                ' layout.
                Return CType(Me.results(3),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property CardNumber() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' CardNumber at index 4 here versus 11 in the larger layout; the reply arrays
                ' differ in order, not just in length.
                Return CType(Me.results(4),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property mNote() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' mNote and cNote are at 5 and 6 here, after CardNumber rather than before Status.
                Return CType(Me.results(5),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property cNote() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(6),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property AdditionalInfo() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' AdditionalInfo at 7, where the larger layout uses 24.
                Return CType(Me.results(7),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property RetStr() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' RetStr at index 8 is the last slot, so this layout needs an array of at least
                ' nine elements.
                Return CType(Me.results(8),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class _ZG_WSVCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two-slot layout: an Integer Result at 0 and one text value at 1.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property WSV() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' WSV is returned as text from slot 1 with the same Nothing-passes-through rule as
                ' the other strings.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class _ZG_HSTCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Three-slot layout: Result at 0 and two text slots at 1 and 2.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ST() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' ST is read from slot 1 as text.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property [ED]() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' The square brackets only escape the identifier; the property is still named ED.
                ' In this class and the ASM, CTF and CMN classes ED is slot 2, but in the TKR
                ' class it is slot 1.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class _ZG_ASMCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same three-slot shape as the HST class: Result, one named text slot, then ED.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ASM() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' ASM is read from slot 1 as text.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property [ED]() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' ED at index 2, matching its position in the HST class.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class _ZG_CTFCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Three-slot layout; its DTF property is a String at slot 1 and shares only the name with
        ''' the DTF class below, whose slots 1 and 2 are Long.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property DTF() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Read as text, so no numeric conversion happens even if the value looks numeric.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property [ED]() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class _ZG_TKRCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two-slot layout where ED comes straight after Result.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property [ED]() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' ED is slot 1 here rather than slot 2, because this class has no other text value
                ' before it.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class _ZG_CMNCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Three-slot layout: Result, LF at 1 and ED at 2.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property LF() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' LF is read from slot 1 as text.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property [ED]() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' ED at index 2, in line with the other three-slot classes.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class _ZG_TECompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two-slot layout: Result and EM.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property EM() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' EM is slot 1 in this class but slot 3 in the DTF class below, where two Long
                ' values come first.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class _ZG_DTFCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Four-slot layout and the only one here with Long slots: Result at 0, TS and TU at 1 and
        ''' 2, EM at 3.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property TS() As Long
            Get
                Me.RaiseExceptionIfNecessary
                ' CType to Long converts at run time: a boxed Long is returned as is, a boxed
                ' Integer 12 widens to 12, a Nothing slot becomes 0 and a numeric string is
                ' parsed, while a non-numeric string throws InvalidCastException.
                Return CType(Me.results(1),Long)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property TU() As Long
            Get
                Me.RaiseExceptionIfNecessary
                ' TU follows the same conversion rules as TS, so a 0 here can also mean the slot
                ' was Nothing.
                Return CType(Me.results(2),Long)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property EM() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' EM at index 3 here, after the two Long slots, versus index 1 in the TE class.
                Return CType(Me.results(3),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class _ZG_AshVCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two-slot layout: Result and a single text value.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property okRes() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' okRes is returned as text from slot 1; any structure inside it is left to the
                ' caller.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class _ZG_tRepCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Three-slot layout: Result, tID at 1 and okResList at 2.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property tID() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' tID is read as text, so no numeric conversion is applied to it.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property okResList() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Despite its name, okResList is a single String from slot 2, not a collection;
                ' any splitting into items is up to the caller.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class _ZG_cAltPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Carries only Result, so a one-element array is enough for its one getter.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' The error and cancellation check still runs first, so a failed call throws here
                ' instead of yielding 0.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class _ZG_GTICompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Four-slot layout: Result at 0 and three text slots at 1, 2 and 3.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property TNU() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' TNU is read from slot 1 as text.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property TPS() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' TPS is slot 2 and is read independently of the slots around it.
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property TNM() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' TNM at index 3 is the last slot, so this layout needs at least four elements.
                Return CType(Me.results(3),String)
            End Get
        End Property
    End Class
    
End Namespace
