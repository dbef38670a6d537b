' A SOAP client proxy built on SoapHttpClientProtocol, offering each remote operation in three
' cooperating forms. A blocking function calls Invoke and copies the returned values back into its
' ByRef parameters. A pair of Async overloads starts the same call through InvokeAsync and returns
' at once. A private callback turns the finished call into a typed Completed event. Each operation
' keeps one completion delegate per proxy instance, created on first async use. Handlers must be
' attached to the Completed event before the Async call starts, or the outcome is dropped.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsOBMENO
    
    Partial Public Class OBMENO_WebService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback for the AshV operation. It tests the event's backing field, which
        ''' holds the delegate list, so that no event args object is built when nothing is
        ''' subscribed. With no handler attached when the call finishes, its results and any error
        ''' are discarded silently.
        ''' </summary>
        Private Sub On_ZG_AshVOperationCompleted(ByVal arg As Object)
            If (Not (Me._ZG_AshVCompletedEvent) Is Nothing) Then
                ' The parameter is typed Object to fit the callback delegate shape that
                ' InvokeAsync expects. The cast assumes the base class always hands over
                ' InvokeCompletedEventArgs; any other type would throw InvalidCastException on the
                ' worker's completion path.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass through untouched, so handlers must
                ' check Error and Cancelled before trusting Results. UserState is the same object
                ' given to the Async overload, which is the only way to match an event to the call
                ' that raised it.
                RaiseEvent _ZG_AshVCompleted(Me, New _ZG_AshVCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/_ZG_tRep", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function _ZG_tRep(ByVal TN As String, ByVal TP As String, ByRef tID As String, ByVal tRepList As String, ByRef okResList As String) As Integer
            ' The first argument must match the operation name in the SoapDocumentMethod attribute
            ' above. The object array order must match the wrapped request element order. ByRef
            ' parameters are sent with their current values as inputs too. The returned array
            ' holds the Integer result at index 0, then each ByRef parameter in declaration order:
            ' tID at 1 and okResList at 2.
            Dim results() As Object = Me.Invoke("_ZG_tRep", New Object() {TN, TP, tID, tRepList, okResList})
            ' Overwrites the caller's variable with the server's value. If the response omits the
            ' element, Option Strict Off lets CType turn Nothing into Nothing, so the caller's
            ' previous string is lost.
            tID = CType(results(1),String)
            okResList = CType(results(2),String)
            ' The return value is read last, after the ByRef copies. CType(Nothing, Integer)
            ' yields 0 in VB, so a missing result element looks the same as a genuine 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub _ZG_tRepAsync(ByVal TN As String, ByVal TP As String, ByVal tID As String, ByVal tRepList As String, ByVal okResList As String)
            ' Convenience overload that forwards with a Nothing userState. Handlers for calls
            ' started this way see UserState as Nothing and cannot tell overlapping calls apart.
            Me._ZG_tRepAsync(TN, TP, tID, tRepList, okResList, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub _ZG_tRepAsync(ByVal TN As String, ByVal TP As String, ByVal tID As String, ByVal tRepList As String, ByVal okResList As String, ByVal userState As Object)
            ' The delegate is created only on the first async call and reused afterward, so
            ' repeated calls add no new allocations. The check-then-assign is not synchronized.
            ' Two threads racing here would at worst both assign an equivalent delegate.
            If (Me._ZG_tRepOperationCompleted Is Nothing) Then
                Me._ZG_tRepOperationCompleted = AddressOf Me.On_ZG_tRepOperationCompleted
            End If
            ' Returns before the server answers. The parameters are ByVal here because output
            ' values reach the caller only through the Completed event args, never through these
            ' arguments.
            Me.InvokeAsync("_ZG_tRep", New Object() {TN, TP, tID, tRepList, okResList}, Me._ZG_tRepOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Same pattern as the other completion callbacks, for tRep. Runs once per finished tRep
        ''' async call, whether it succeeded, failed or was cancelled.
        ''' </summary>
        Private Sub On_ZG_tRepOperationCompleted(ByVal arg As Object)
            If (Not (Me._ZG_tRepCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args receive the raw results array, with the return value at index 0
                ' and tID and okResList after it, in the same layout the blocking function reads.
                RaiseEvent _ZG_tRepCompleted(Me, New _ZG_tRepCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/_ZG_cAltP", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function _ZG_cAltP(ByVal fTN As String, ByVal fTP As String, ByVal TN As String, ByVal TAP As String) As Integer
            ' There are no ByRef parameters, so the array holds only the return value at index 0.
            ' All four strings are request-only.
            Dim results() As Object = Me.Invoke("_ZG_cAltP", New Object() {fTN, fTP, TN, TAP})
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub _ZG_cAltPAsync(ByVal fTN As String, ByVal fTP As String, ByVal TN As String, ByVal TAP As String)
            ' Forwards with userState Nothing; see the note on the tRep convenience overload.
            Me._ZG_cAltPAsync(fTN, fTP, TN, TAP, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub _ZG_cAltPAsync(ByVal fTN As String, ByVal fTP As String, ByVal TN As String, ByVal TAP As String, ByVal userState As Object)
            ' Lazily caches the cAltP completion delegate for this proxy instance.
            If (Me._ZG_cAltPOperationCompleted Is Nothing) Then
                Me._ZG_cAltPOperationCompleted = AddressOf Me.On_ZG_cAltPOperationCompleted
            End If
            ' Parameter order fTN, fTP, TN, TAP must stay as declared. The SOAP body is built
            ' positionally from this array, so reordering it would send values under the wrong
            ' element names.
            Me.InvokeAsync("_ZG_cAltP", New Object() {fTN, fTP, TN, TAP}, Me._ZG_cAltPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the cAltP event only when a handler exists; the Results array then carries just
        ''' the Integer at index 0.
        ''' </summary>
        Private Sub On_ZG_cAltPOperationCompleted(ByVal arg As Object)
            If (Not (Me._ZG_cAltPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent _ZG_cAltPCompleted(Me, New _ZG_cAltPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/_ZG_GTI", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function _ZG_GTI(ByVal fTN As String, ByVal fTP As String, ByVal UU5 As String, ByRef TNU As String, ByRef TPS As String, ByRef TNM As String) As Integer
            ' UU5 is input-only and takes no slot in the results. The three ByRef strings come
            ' back at indices 1, 2 and 3, in the order they are declared. For example, results(2)
            ' is TPS, not UU5.
            Dim results() As Object = Me.Invoke("_ZG_GTI", New Object() {fTN, fTP, UU5, TNU, TPS, TNM})
            TNU = CType(results(1),String)
            TPS = CType(results(2),String)
            TNM = CType(results(3),String)
            ' The Integer result at index 0 is returned after all three outputs are copied. An
            ' exception from Invoke leaves every ByRef argument unchanged.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub _ZG_GTIAsync(ByVal fTN As String, ByVal fTP As String, ByVal UU5 As String, ByVal TNU As String, ByVal TPS As String, ByVal TNM As String)
            ' Forwards with userState Nothing. TNU, TPS and TNM are sent as request values even
            ' though, in async form, their returned values appear only in the event args.
            Me._ZG_GTIAsync(fTN, fTP, UU5, TNU, TPS, TNM, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub _ZG_GTIAsync(ByVal fTN As String, ByVal fTP As String, ByVal UU5 As String, ByVal TNU As String, ByVal TPS As String, ByVal TNM As String, ByVal userState As Object)
            ' Creates the GTI completion delegate once per proxy instance.
            If (Me._ZG_GTIOperationCompleted Is Nothing) Then
                Me._ZG_GTIOperationCompleted = AddressOf Me.On_ZG_GTIOperationCompleted
            End If
            ' The array matches the blocking call's array element for element, so both paths send
            ' identical requests.
            Me.InvokeAsync("_ZG_GTI", New Object() {fTN, fTP, UU5, TNU, TPS, TNM}, Me._ZG_GTIOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Delivers GTI outcomes; handlers receive the results array with the return value first
        ''' and the three strings after it.
        ''' </summary>
        Private Sub On_ZG_GTIOperationCompleted(ByVal arg As Object)
            If (Not (Me._ZG_GTICompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent _ZG_GTICompleted(Me, New _ZG_GTICompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/_ZG_LH", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function _ZG_LH(ByVal TN As String, ByVal TP As String, ByVal GorP As Integer, ByRef sL As String, ByRef iA As Integer, ByRef sCN As String, ByVal sID As String) As Integer
            ' The parameter list mixes inputs and outputs. GorP and sID are input-only, while sL,
            ' iA and sCN are ByRef. Because only ByRef parameters take result slots, sL is at 1,
            ' iA at 2 and sCN at 3, and the trailing sID has no slot.
            Dim results() As Object = Me.Invoke("_ZG_LH", New Object() {TN, TP, GorP, sL, iA, sCN, sID})
            sL = CType(results(1),String)
            ' iA is an Integer output. Under Option Strict Off, a missing element becomes 0
            ' through CType instead of raising an error.
            iA = CType(results(2),Integer)
            sCN = CType(results(3),String)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub _ZG_LHAsync(ByVal TN As String, ByVal TP As String, ByVal GorP As Integer, ByVal sL As String, ByVal iA As Integer, ByVal sCN As String, ByVal sID As String)
            ' Forwards with userState Nothing, passing iA by value as a request input.
            Me._ZG_LHAsync(TN, TP, GorP, sL, iA, sCN, sID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub _ZG_LHAsync(ByVal TN As String, ByVal TP As String, ByVal GorP As Integer, ByVal sL As String, ByVal iA As Integer, ByVal sCN As String, ByVal sID As String, ByVal userState As Object)
            ' Lazily creates the LH completion delegate.
            If (Me._ZG_LHOperationCompleted Is Nothing) Then
                Me._ZG_LHOperationCompleted = AddressOf Me.On_ZG_LHOperationCompleted
            End If
            ' The Integer GorP is boxed into the object array and serialized as its own element,
            ' in the same position as in the blocking call.
            Me.InvokeAsync("_ZG_LH", New Object() {TN, TP, GorP, sL, iA, sCN, sID}, Me._ZG_LHOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the LH event when a handler is attached; otherwise the finished call's data is
        ''' dropped.
        ''' </summary>
        Private Sub On_ZG_LHOperationCompleted(ByVal arg As Object)
            If (Not (Me._ZG_LHCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent _ZG_LHCompleted(Me, New _ZG_LHCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/_ZG_MR", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function _ZG_MR(ByVal TN As String, ByVal TP As String, ByVal IL As String, ByRef sR As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef BF() As Byte) As Integer
            ' The attribute on BF makes the byte array travel as base64 text in both directions.
            ' The current contents of BF are sent in the request, and the response array replaces
            ' the caller's reference rather than being copied into it.
            Dim results() As Object = Me.Invoke("_ZG_MR", New Object() {TN, TP, IL, sR, BF})
            sR = CType(results(1),String)
            ' After this line, BF refers to the array deserialized from the response. A missing
            ' element sets it to Nothing, so callers should test it before reading its Length.
            BF = CType(results(2),Byte())
            ' Return value from index 0; sR and BF came from indices 1 and 2.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub _ZG_MRAsync(ByVal TN As String, ByVal TP As String, ByVal IL As String, ByVal sR As String, ByVal BF() As Byte)
            ' Forwards with userState Nothing. The byte array is passed by reference value only,
            ' so later changes the caller makes to its elements before serialization could affect
            ' what is sent.
            Me._ZG_MRAsync(TN, TP, IL, sR, BF, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub _ZG_MRAsync(ByVal TN As String, ByVal TP As String, ByVal IL As String, ByVal sR As String, ByVal BF() As Byte, ByVal userState As Object)
            ' Creates the MR completion delegate once for this instance.
            If (Me._ZG_MROperationCompleted Is Nothing) Then
                Me._ZG_MROperationCompleted = AddressOf Me.On_ZG_MROperationCompleted
            End If
            ' Same positional array as the blocking call: TN, TP, IL, sR, BF.
            Me.InvokeAsync("_ZG_MR", New Object() {TN, TP, IL, sR, BF}, Me._ZG_MROperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Delivers MR results, including the deserialized byte array at index 2 of Results.
        ''' </summary>
        Private Sub On_ZG_MROperationCompleted(ByVal arg As Object)
            If (Not (Me._ZG_MRCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent _ZG_MRCompleted(Me, New _ZG_MRCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/_ZG_GTIbTI", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function _ZG_GTIbTI(ByVal TN As String, ByVal TP As String, ByVal TI As String, ByRef DS As System.Data.DataSet, ByRef RF As Integer, ByRef MN As String, ByRef CN As String, ByRef rTN As String, ByRef rTM As String, ByRef rTE As String) As Integer
            ' DS is a DataSet passed ByRef, serialized into the request and replaced with the
            ' response's DataSet. Seven outputs follow the return value. DS is at 1, RF at 2, MN
            ' at 3, CN at 4, and rTN, rTM and rTE at 5 through 7. TN, TP and TI are input-only.
            Dim results() As Object = Me.Invoke("_ZG_GTIbTI", New Object() {TN, TP, TI, DS, RF, MN, CN, rTN, rTM, rTE})
            ' The caller's DataSet reference is replaced, not merged. Any rows in the object
            ' passed in stay in that object, not in the one the caller now holds.
            DS = CType(results(1),System.Data.DataSet)
            ' RF is Integer here. Index 2 must hold a value convertible to Integer, or CType
            ' throws at run time.
            RF = CType(results(2),Integer)
            MN = CType(results(3),String)
            CN = CType(results(4),String)
            rTN = CType(results(5),String)
            rTM = CType(results(6),String)
            rTE = CType(results(7),String)
            ' Returned only after all seven outputs have been assigned. An invalid cast at any
            ' earlier index throws and leaves the later ByRef arguments unassigned.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub _ZG_GTIbTIAsync(ByVal TN As String, ByVal TP As String, ByVal TI As String, ByVal DS As System.Data.DataSet, ByVal RF As Integer, ByVal MN As String, ByVal CN As String, ByVal rTN As String, ByVal rTM As String, ByVal rTE As String)
            ' Forwards all ten request values with userState Nothing.
            Me._ZG_GTIbTIAsync(TN, TP, TI, DS, RF, MN, CN, rTN, rTM, rTE, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub _ZG_GTIbTIAsync(ByVal TN As String, ByVal TP As String, ByVal TI As String, ByVal DS As System.Data.DataSet, ByVal RF As Integer, ByVal MN As String, ByVal CN As String, ByVal rTN As String, ByVal rTM As String, ByVal rTE As String, ByVal userState As Object)
            ' Lazily creates the GTIbTI completion delegate.
            If (Me._ZG_GTIbTIOperationCompleted Is Nothing) Then
                Me._ZG_GTIbTIOperationCompleted = AddressOf Me.On_ZG_GTIbTIOperationCompleted
            End If
            ' Sends the DataSet and the other nine values in declaration order, the same order
            ' used by the blocking call.
            Me.InvokeAsync("_ZG_GTIbTI", New Object() {TN, TP, TI, DS, RF, MN, CN, rTN, rTM, rTE}, Me._ZG_GTIbTIOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the GTIbTI event. The Results array carries the DataSet and the six scalar
        ''' outputs after the return value.
        ''' </summary>
        Private Sub On_ZG_GTIbTIOperationCompleted(ByVal arg As Object)
            If (Not (Me._ZG_GTIbTICompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent _ZG_GTIbTICompleted(Me, New _ZG_GTIbTICompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/_ZG_ODQ", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function _ZG_ODQ(ByVal TN As String, ByVal TP As String, ByVal Q As String, ByRef DS2F As System.Data.DataSet, ByRef RF As Long, ByRef sRet As String) As Integer
            ' RF is a Long in this operation, unlike the Integer RF elsewhere in the class. DS2F
            ' is at index 1, RF at 2 and sRet at 3. Q is input-only and takes no result slot.
            Dim results() As Object = Me.Invoke("_ZG_ODQ", New Object() {TN, TP, Q, DS2F, RF, sRet})
            DS2F = CType(results(1),System.Data.DataSet)
            ' The conversion to Long matches the declared type. Reading this slot as Integer in a
            ' handler could overflow for values beyond the Integer range.
            RF = CType(results(2),Long)
            sRet = CType(results(3),String)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub _ZG_ODQAsync(ByVal TN As String, ByVal TP As String, ByVal Q As String, ByVal DS2F As System.Data.DataSet, ByVal RF As Long, ByVal sRet As String)
            ' Forwards with userState Nothing, passing the Long RF by value.
            Me._ZG_ODQAsync(TN, TP, Q, DS2F, RF, sRet, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub _ZG_ODQAsync(ByVal TN As String, ByVal TP As String, ByVal Q As String, ByVal DS2F As System.Data.DataSet, ByVal RF As Long, ByVal sRet As String, ByVal userState As Object)
            ' Creates the ODQ completion delegate on first use.
            If (Me._ZG_ODQOperationCompleted Is Nothing) Then
                Me._ZG_ODQOperationCompleted = AddressOf Me.On_ZG_ODQOperationCompleted
            End If
            ' The array order matches the blocking ODQ call, with the DataSet in the fourth
            ' position.
            Me.InvokeAsync("_ZG_ODQ", New Object() {TN, TP, Q, DS2F, RF, sRet}, Me._ZG_ODQOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the ODQ event when a handler is subscribed.
        ''' </summary>
        Private Sub On_ZG_ODQOperationCompleted(ByVal arg As Object)
            If (Not (Me._ZG_ODQCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent _ZG_ODQCompleted(Me, New _ZG_ODQCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/_ZG_ST_", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function _ZG_ST_(ByVal FT As String, ByVal FP As String, ByRef RS As String) As Integer
            ' FT and FP are input-only, so RS, the single output, sits at index 1 after the
            ' Integer at 0.
            Dim results() As Object = Me.Invoke("_ZG_ST_", New Object() {FT, FP, RS})
            RS = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub _ZG_ST_Async(ByVal FT As String, ByVal FP As String, ByVal RS As String)
            ' Forwards with userState Nothing.
            Me._ZG_ST_Async(FT, FP, RS, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub _ZG_ST_Async(ByVal FT As String, ByVal FP As String, ByVal RS As String, ByVal userState As Object)
            ' Lazily creates the ST_ completion delegate.
            If (Me._ZG_ST_OperationCompleted Is Nothing) Then
                Me._ZG_ST_OperationCompleted = AddressOf Me.On_ZG_ST_OperationCompleted
            End If
            ' Sends FT, FP and the current RS value.
            Me.InvokeAsync("_ZG_ST_", New Object() {FT, FP, RS}, Me._ZG_ST_OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the ST_ event for finished async calls.
        ''' </summary>
        Private Sub On_ZG_ST_OperationCompleted(ByVal arg As Object)
            If (Not (Me._ZG_ST_CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent _ZG_ST_Completed(Me, New _ZG_ST_CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/_ZG_fEOD_", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function _ZG_fEOD_(ByVal FT As String, ByVal FP As String, ByVal TransID As String) As Integer
            ' All three parameters are inputs, so only index 0 is read. TransID is sent as a plain
            ' string element.
            Dim results() As Object = Me.Invoke("_ZG_fEOD_", New Object() {FT, FP, TransID})
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub _ZG_fEOD_Async(ByVal FT As String, ByVal FP As String, ByVal TransID As String)
            ' Forwards with userState Nothing.
            Me._ZG_fEOD_Async(FT, FP, TransID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub _ZG_fEOD_Async(ByVal FT As String, ByVal FP As String, ByVal TransID As String, ByVal userState As Object)
            ' Creates the fEOD_ completion delegate once.
            If (Me._ZG_fEOD_OperationCompleted Is Nothing) Then
                Me._ZG_fEOD_OperationCompleted = AddressOf Me.On_ZG_fEOD_OperationCompleted
            End If
            Me.InvokeAsync("_ZG_fEOD_", New Object() {FT, FP, TransID}, Me._ZG_fEOD_OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the fEOD_ event; Results then holds only the Integer return value.
        ''' </summary>
        Private Sub On_ZG_fEOD_OperationCompleted(ByVal arg As Object)
            If (Not (Me._ZG_fEOD_CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent _ZG_fEOD_Completed(Me, New _ZG_fEOD_CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/_ZG_SM_", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function _ZG_SM_(ByVal FT As String, ByVal FP As String, ByVal SS As String, ByVal UN As String, ByVal UP As String, ByVal SN As String, ByVal ST As String, ByVal CC As String, ByVal BC As String, ByVal ES As String, ByVal EB As String, ByVal RT As String) As Integer
            ' Twelve input strings and no outputs. The array order is the wire order, so swapping
            ' two adjacent string arguments at a call site compiles cleanly but sends each value
            ' under the other's element name.
            Dim results() As Object = Me.Invoke("_ZG_SM_", New Object() {FT, FP, SS, UN, UP, SN, ST, CC, BC, ES, EB, RT})
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub _ZG_SM_Async(ByVal FT As String, ByVal FP As String, ByVal SS As String, ByVal UN As String, ByVal UP As String, ByVal SN As String, ByVal ST As String, ByVal CC As String, ByVal BC As String, ByVal ES As String, ByVal EB As String, ByVal RT As String)
            ' Forwards all twelve strings with userState Nothing.
            Me._ZG_SM_Async(FT, FP, SS, UN, UP, SN, ST, CC, BC, ES, EB, RT, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub _ZG_SM_Async(ByVal FT As String, ByVal FP As String, ByVal SS As String, ByVal UN As String, ByVal UP As String, ByVal SN As String, ByVal ST As String, ByVal CC As String, ByVal BC As String, ByVal ES As String, ByVal EB As String, ByVal RT As String, ByVal userState As Object)
            ' Creates the SM_ completion delegate on first use.
            If (Me._ZG_SM_OperationCompleted Is Nothing) Then
                Me._ZG_SM_OperationCompleted = AddressOf Me.On_ZG_SM_OperationCompleted
            End If
            ' Same twelve-element positional array as the blocking call.
            Me.InvokeAsync("_ZG_SM_", New Object() {FT, FP, SS, UN, UP, SN, ST, CC, BC, ES, EB, RT}, Me._ZG_SM_OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the SM_ event when a handler is attached.
        ''' </summary>
        Private Sub On_ZG_SM_OperationCompleted(ByVal arg As Object)
            If (Not (Me._ZG_SM_CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent _ZG_SM_Completed(Me, New _ZG_SM_CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/_ZG_SHN_", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function _ZG_SHN_(ByVal FT As String, ByVal FP As String, ByVal ST As String, ByVal CC As String, ByVal BC As String, ByVal ES As String, ByVal EB As String, ByVal SN As String, ByVal RT As String, ByVal NT As String) As Integer
            ' Shares several parameter names with SM_ and SN_ but in a different order: SN comes
            ' after EB here, and NT is added last. Arguments must be matched by position to this
            ' signature, not copied from the other calls.
            Dim results() As Object = Me.Invoke("_ZG_SHN_", New Object() {FT, FP, ST, CC, BC, ES, EB, SN, RT, NT})
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub _ZG_SHN_Async(ByVal FT As String, ByVal FP As String, ByVal ST As String, ByVal CC As String, ByVal BC As String, ByVal ES As String, ByVal EB As String, ByVal SN As String, ByVal RT As String, ByVal NT As String)
            ' Forwards with userState Nothing.
            Me._ZG_SHN_Async(FT, FP, ST, CC, BC, ES, EB, SN, RT, NT, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub _ZG_SHN_Async(ByVal FT As String, ByVal FP As String, ByVal ST As String, ByVal CC As String, ByVal BC As String, ByVal ES As String, ByVal EB As String, ByVal SN As String, ByVal RT As String, ByVal NT As String, ByVal userState As Object)
            ' Lazily creates the SHN_ completion delegate.
            If (Me._ZG_SHN_OperationCompleted Is Nothing) Then
                Me._ZG_SHN_OperationCompleted = AddressOf Me.On_ZG_SHN_OperationCompleted
            End If
            ' Ten-element array in this method's own declared order.
            Me.InvokeAsync("_ZG_SHN_", New Object() {FT, FP, ST, CC, BC, ES, EB, SN, RT, NT}, Me._ZG_SHN_OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the SHN_ event for finished calls.
        ''' </summary>
        Private Sub On_ZG_SHN_OperationCompleted(ByVal arg As Object)
            If (Not (Me._ZG_SHN_CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent _ZG_SHN_Completed(Me, New _ZG_SHN_CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/_ZG_SN_", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function _ZG_SN_(ByVal FT As String, ByVal FP As String, ByVal ST As String, ByVal CC As String, ByVal BC As String, ByVal ES As String, ByVal EB As String) As Integer
            ' Seven string inputs and no outputs; only the Integer at index 0 is read.
            Dim results() As Object = Me.Invoke("_ZG_SN_", New Object() {FT, FP, ST, CC, BC, ES, EB})
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub _ZG_SN_Async(ByVal FT As String, ByVal FP As String, ByVal ST As String, ByVal CC As String, ByVal BC As String, ByVal ES As String, ByVal EB As String)
            ' Forwards with userState Nothing.
            Me._ZG_SN_Async(FT, FP, ST, CC, BC, ES, EB, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub _ZG_SN_Async(ByVal FT As String, ByVal FP As String, ByVal ST As String, ByVal CC As String, ByVal BC As String, ByVal ES As String, ByVal EB As String, ByVal userState As Object)
            ' Creates the SN_ completion delegate once per instance.
            If (Me._ZG_SN_OperationCompleted Is Nothing) Then
                Me._ZG_SN_OperationCompleted = AddressOf Me.On_ZG_SN_OperationCompleted
            End If
            Me.InvokeAsync("_ZG_SN_", New Object() {FT, FP, ST, CC, BC, ES, EB}, Me._ZG_SN_OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the SN_ event; its Results carry only the return value.
        ''' </summary>
        Private Sub On_ZG_SN_OperationCompleted(ByVal arg As Object)
            If (Not (Me._ZG_SN_CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent _ZG_SN_Completed(Me, New _ZG_SN_CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/_ZG_CI_", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function _ZG_CI_(ByVal SS As String, ByVal SE As String, ByRef RS As String) As Integer
            ' Unlike most operations here, the first two parameters are SS and SE rather than a
            ' FT/FP or TN/TP pair. RS is the single output, at index 1.
            Dim results() As Object = Me.Invoke("_ZG_CI_", New Object() {SS, SE, RS})
            RS = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub _ZG_CI_Async(ByVal SS As String, ByVal SE As String, ByVal RS As String)
            ' Forwards with userState Nothing.
            Me._ZG_CI_Async(SS, SE, RS, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub _ZG_CI_Async(ByVal SS As String, ByVal SE As String, ByVal RS As String, ByVal userState As Object)
            ' Lazily creates the CI_ completion delegate.
            If (Me._ZG_CI_OperationCompleted Is Nothing) Then
                Me._ZG_CI_OperationCompleted = AddressOf Me.On_ZG_CI_OperationCompleted
            End If
            Me.InvokeAsync("_ZG_CI_", New Object() {SS, SE, RS}, Me._ZG_CI_OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the CI_ event when subscribed.
        ''' </summary>
        Private Sub On_ZG_CI_OperationCompleted(ByVal arg As Object)
            If (Not (Me._ZG_CI_CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent _ZG_CI_Completed(Me, New _ZG_CI_CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/_ZG_B4ADB_", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function _ZG_B4ADB_(ByVal TN As String, ByVal TP As String, ByVal RL As Integer, ByVal RS As String, ByVal RE As String, ByRef RF As Integer, ByRef RD As String, ByRef ED As String) As Integer
            ' RL is an Integer input, and RS and RE are string inputs. RF, RD and ED are outputs
            ' at indices 1, 2 and 3. For example, if the response carries RF as 5, then results(1)
            ' is 5, RF becomes 5, and the call returns results(0).
            Dim results() As Object = Me.Invoke("_ZG_B4ADB_", New Object() {TN, TP, RL, RS, RE, RF, RD, ED})
            RF = CType(results(1),Integer)
            RD = CType(results(2),String)
            ED = CType(results(3),String)
            ' Returned after the three outputs are copied; a missing return element reads as 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub _ZG_B4ADB_Async(ByVal TN As String, ByVal TP As String, ByVal RL As Integer, ByVal RS As String, ByVal RE As String, ByVal RF As Integer, ByVal RD As String, ByVal ED As String)
            ' Forwards with userState Nothing, sending the current RF, RD and ED as request
            ' values.
            Me._ZG_B4ADB_Async(TN, TP, RL, RS, RE, RF, RD, ED, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub _ZG_B4ADB_Async(ByVal TN As String, ByVal TP As String, ByVal RL As Integer, ByVal RS As String, ByVal RE As String, ByVal RF As Integer, ByVal RD As String, ByVal ED As String, ByVal userState As Object)
            ' Points the cached delegate at On_ZG_B4ADB_OperationCompleted on the first async
            ' call. That method name must resolve within this class for the line to compile.
            If (Me._ZG_B4ADB_OperationCompleted Is Nothing) Then
                Me._ZG_B4ADB_OperationCompleted = AddressOf Me.On_ZG_B4ADB_OperationCompleted
            End If
            ' Starts the asynchronous call with the same eight-element array as the blocking
            ' version; results arrive only through the completion delegate.
            Me.InvokeAsync("_ZG_B4ADB_", New Object() {TN, TP, RL, RS, RE, RF, RD, ED}, Me._ZG_B4ADB_OperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
