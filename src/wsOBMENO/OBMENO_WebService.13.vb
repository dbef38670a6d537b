' Client-side SOAP proxy methods that each send one named operation to a remote web service over
' HTTP and hand back an Integer status code plus any output values. Each operation appears as a
' synchronous function and as a pair of Async subs. The function blocks on Invoke and copies the
' reply into its ByRef parameters. The Async subs start InvokeAsync, and a private callback later
' raises the matching Completed event. The shorter Async overload only adds a Nothing userState,
' and every request carries the terminal and password strings first. The remote operation names
' pair Put, Get and Ack for Hok and Batch data, as text or base64 zip bytes, plus one card
' transaction call; no call order is enforced here.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsOBMENO
    
    Partial Public Class OBMENO_WebService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_Ack_HokAnswersZipFileAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal userState As Object)
            ' The completion delegate for this operation is created on the first async call and
            ' then reused, so every later call of this operation routes its result through the
            ' same private handler below.
            If (Me.OBMENO_AshEMV_Ack_HokAnswersZipFileOperationCompleted Is Nothing) Then
                Me.OBMENO_AshEMV_Ack_HokAnswersZipFileOperationCompleted = AddressOf Me.OnOBMENO_AshEMV_Ack_HokAnswersZipFileOperationCompleted
            End If
            ' InvokeAsync returns at once. The name string must match a method on this class
            ' carrying the SoapDocumentMethod attribute, because that method's parameter list and
            ' SOAP action describe the message, and the object array is matched to it by position.
            ' userState is passed back in the event args and is the value CancelAsync takes to
            ' cancel this particular call.
            Me.InvokeAsync("OBMENO_AshEMV_Ack_HokAnswersZipFile", New Object() {TerminalNum, Password, TransactionID}, Me.OBMENO_AshEMV_Ack_HokAnswersZipFileOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback handed to InvokeAsync. arg is the InvokeCompletedEventArgs that the base class
        ''' builds once a reply, a failure or a cancellation ends the call, so the CType cast below
        ''' does not fail for calls started here.
        ''' </summary>
        Private Sub OnOBMENO_AshEMV_Ack_HokAnswersZipFileOperationCompleted(ByVal arg As Object)
            ' OBMENO_AshEMV_Ack_HokAnswersZipFileCompletedEvent is the backing field VB creates
            ' behind the Completed event. Not binds looser than Is, so this tests that at least
            ' one handler is attached at the moment the call finishes.
            If (Not (Me.OBMENO_AshEMV_Ack_HokAnswersZipFileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied through unchanged. A handler
                ' can therefore tell a fault or a cancel apart from a reply and match the result
                ' to the call it started.
                RaiseEvent OBMENO_AshEMV_Ack_HokAnswersZipFileCompleted(Me, New OBMENO_AshEMV_Ack_HokAnswersZipFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_AshEMV_Put_HokRequestsTXT", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_AshEMV_Put_HokRequestsTXT(ByVal TerminalNUM As String, ByVal Password As String, ByRef TransactionID As String, ByVal TxtFile As String) As Integer
            ' Invoke blocks until the reply arrives and throws when the service answers with a
            ' SOAP fault or the HTTP request fails, so neither assignment below runs in that case.
            ' Because TransactionID is ByRef, its current value is sent in the request as well as
            ' being replaced afterwards.
            Dim results() As Object = Me.Invoke("OBMENO_AshEMV_Put_HokRequestsTXT", New Object() {TerminalNUM, Password, TransactionID, TxtFile})
            ' The results array holds the return value first and then each ByRef parameter in
            ' declaration order. For example, a reply giving results = {0, "A1"} leaves the
            ' caller's TransactionID set to "A1" and makes the function return 0.
            TransactionID = CType(results(1),String)
            ' Index 0 carries the function's own Integer result; CType throws InvalidCastException
            ' if the deserialized value cannot convert to Integer.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_Put_HokRequestsTXTAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal TxtFile As String)
            ' This overload takes TransactionID ByVal, so the value the service returns reaches
            ' the caller only through the Completed event's results, never through this argument.
            Me.OBMENO_AshEMV_Put_HokRequestsTXTAsync(TerminalNUM, Password, TransactionID, TxtFile, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_Put_HokRequestsTXTAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal TxtFile As String, ByVal userState As Object)
            ' Assigned only while still Nothing, so repeated async calls share one delegate
            ' instead of building a new one each time.
            If (Me.OBMENO_AshEMV_Put_HokRequestsTXTOperationCompleted Is Nothing) Then
                Me.OBMENO_AshEMV_Put_HokRequestsTXTOperationCompleted = AddressOf Me.OnOBMENO_AshEMV_Put_HokRequestsTXTOperationCompleted
            End If
            ' The four values must stay in the same order as the parameters of
            ' OBMENO_AshEMV_Put_HokRequestsTXT, since the request is built from that method's
            ' description.
            Me.InvokeAsync("OBMENO_AshEMV_Put_HokRequestsTXT", New Object() {TerminalNUM, Password, TransactionID, TxtFile}, Me.OBMENO_AshEMV_Put_HokRequestsTXTOperationCompleted, userState)
        End Sub
        
        Private Sub OnOBMENO_AshEMV_Put_HokRequestsTXTOperationCompleted(ByVal arg As Object)
            ' If no handler is attached, the reply is dropped here even though the request reached
            ' the service.
            If (Not (Me.OBMENO_AshEMV_Put_HokRequestsTXTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The TransactionID sent back by the service sits in the event's results at index
                ' 1, the same place the synchronous call reads it from.
                RaiseEvent OBMENO_AshEMV_Put_HokRequestsTXTCompleted(Me, New OBMENO_AshEMV_Put_HokRequestsTXTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_AshEMV_Get_HokAnswersTXT", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_AshEMV_Get_HokAnswersTXT(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByRef TxtFile As String) As Integer
            ' TxtFile is ByRef, so whatever text the caller holds in it is serialised into the
            ' request and then overwritten by the reply.
            Dim results() As Object = Me.Invoke("OBMENO_AshEMV_Get_HokAnswersTXT", New Object() {TerminalNum, Password, TransactionID, TxtFile})
            ' results(1) replaces the caller's TxtFile, so a variable reused across calls ends up
            ' holding only the latest text returned.
            TxtFile = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_Get_HokAnswersTXTAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal TxtFile As String)
            ' The async form takes TxtFile ByVal; the returned text must be read from the
            ' Completed event rather than from the variable passed here.
            Me.OBMENO_AshEMV_Get_HokAnswersTXTAsync(TerminalNum, Password, TransactionID, TxtFile, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_Get_HokAnswersTXTAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal TxtFile As String, ByVal userState As Object)
            If (Me.OBMENO_AshEMV_Get_HokAnswersTXTOperationCompleted Is Nothing) Then
                Me.OBMENO_AshEMV_Get_HokAnswersTXTOperationCompleted = AddressOf Me.OnOBMENO_AshEMV_Get_HokAnswersTXTOperationCompleted
            End If
            ' The object array has the same four entries in the same order as the synchronous
            ' call, including the outgoing TxtFile value.
            Me.InvokeAsync("OBMENO_AshEMV_Get_HokAnswersTXT", New Object() {TerminalNum, Password, TransactionID, TxtFile}, Me.OBMENO_AshEMV_Get_HokAnswersTXTOperationCompleted, userState)
        End Sub
        
        Private Sub OnOBMENO_AshEMV_Get_HokAnswersTXTOperationCompleted(ByVal arg As Object)
            ' Same handler check as the other operations: the event's backing field is tested at
            ' completion time, not when the call was started.
            If (Not (Me.OBMENO_AshEMV_Get_HokAnswersTXTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OBMENO_AshEMV_Get_HokAnswersTXTCompleted(Me, New OBMENO_AshEMV_Get_HokAnswersTXTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_AshEMV_Ack_HokAnswersTXT", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_AshEMV_Ack_HokAnswersTXT(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String) As Integer
            ' Ack operations have no ByRef parameters, so the reply array holds only the Integer
            ' status at index 0.
            Dim results() As Object = Me.Invoke("OBMENO_AshEMV_Ack_HokAnswersTXT", New Object() {TerminalNum, Password, TransactionID})
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_Ack_HokAnswersTXTAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String)
            ' Delegates to the five-argument overload with a Nothing userState. Starting a second
            ' call of this kind before the first completes is therefore indistinguishable by state
            ' in the event args.
            Me.OBMENO_AshEMV_Ack_HokAnswersTXTAsync(TerminalNum, Password, TransactionID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_Ack_HokAnswersTXTAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal userState As Object)
            If (Me.OBMENO_AshEMV_Ack_HokAnswersTXTOperationCompleted Is Nothing) Then
                Me.OBMENO_AshEMV_Ack_HokAnswersTXTOperationCompleted = AddressOf Me.OnOBMENO_AshEMV_Ack_HokAnswersTXTOperationCompleted
            End If
            ' Only three values are sent, matching the three parameters of
            ' OBMENO_AshEMV_Ack_HokAnswersTXT.
            Me.InvokeAsync("OBMENO_AshEMV_Ack_HokAnswersTXT", New Object() {TerminalNum, Password, TransactionID}, Me.OBMENO_AshEMV_Ack_HokAnswersTXTOperationCompleted, userState)
        End Sub
        
        Private Sub OnOBMENO_AshEMV_Ack_HokAnswersTXTOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_AshEMV_Ack_HokAnswersTXTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results here carries only the status code, because the operation returns nothing
                ' else.
                RaiseEvent OBMENO_AshEMV_Ack_HokAnswersTXTCompleted(Me, New OBMENO_AshEMV_Ack_HokAnswersTXTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_AshEMV_Put_BatchRequestsZipFile", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_AshEMV_Put_BatchRequestsZipFile(ByVal TerminalNUM As String, ByVal Password As String, ByRef TransactionID As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal ZipFile() As Byte) As Integer
            ' The base64Binary data type on ZipFile makes the serializer write the bytes as base64
            ' text inside the XML element. Every 3 bytes become 4 characters, so a 300,000-byte
            ' zip adds 400,000 characters to the request.
            Dim results() As Object = Me.Invoke("OBMENO_AshEMV_Put_BatchRequestsZipFile", New Object() {TerminalNUM, Password, TransactionID, ZipFile})
            ' The TransactionID returned for the uploaded zip replaces the caller's value, as in
            ' the text upload.
            TransactionID = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_Put_BatchRequestsZipFileAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal ZipFile() As Byte)
            ' The byte array is handed on as is; the serializer encodes it only when the request
            ' is written.
            Me.OBMENO_AshEMV_Put_BatchRequestsZipFileAsync(TerminalNUM, Password, TransactionID, ZipFile, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_Put_BatchRequestsZipFileAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal ZipFile() As Byte, ByVal userState As Object)
            If (Me.OBMENO_AshEMV_Put_BatchRequestsZipFileOperationCompleted Is Nothing) Then
                Me.OBMENO_AshEMV_Put_BatchRequestsZipFileOperationCompleted = AddressOf Me.OnOBMENO_AshEMV_Put_BatchRequestsZipFileOperationCompleted
            End If
            ' ZipFile is placed in the array as a Byte(), and the base64 encoding declared on the
            ' synchronous method applies to this call too because both use the same operation
            ' name.
            Me.InvokeAsync("OBMENO_AshEMV_Put_BatchRequestsZipFile", New Object() {TerminalNUM, Password, TransactionID, ZipFile}, Me.OBMENO_AshEMV_Put_BatchRequestsZipFileOperationCompleted, userState)
        End Sub
        
        Private Sub OnOBMENO_AshEMV_Put_BatchRequestsZipFileOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_AshEMV_Put_BatchRequestsZipFileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A handler wanting the new TransactionID reads index 1 of the results carried by
                ' these event args.
                RaiseEvent OBMENO_AshEMV_Put_BatchRequestsZipFileCompleted(Me, New OBMENO_AshEMV_Put_BatchRequestsZipFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_AshEMV_Get_BatchAnswersZipFile", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_AshEMV_Get_BatchAnswersZipFile(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef BinFile() As Byte) As Integer
            ' BinFile is ByRef, so any bytes the caller already holds in it are also
            ' base64-encoded into the request before being replaced by the reply.
            Dim results() As Object = Me.Invoke("OBMENO_AshEMV_Get_BatchAnswersZipFile", New Object() {TerminalNum, Password, TransactionID, BinFile})
            ' results(1) holds the bytes the serializer decoded from the base64 element of the
            ' reply; the cast only retypes that array into the caller's variable.
            BinFile = CType(results(1),Byte())
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_Get_BatchAnswersZipFileAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal BinFile() As Byte)
            ' BinFile is taken ByVal here, so the downloaded bytes arrive only in the Completed
            ' event's results, not in the array passed in.
            Me.OBMENO_AshEMV_Get_BatchAnswersZipFileAsync(TerminalNum, Password, TransactionID, BinFile, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_Get_BatchAnswersZipFileAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal BinFile() As Byte, ByVal userState As Object)
            If (Me.OBMENO_AshEMV_Get_BatchAnswersZipFileOperationCompleted Is Nothing) Then
                Me.OBMENO_AshEMV_Get_BatchAnswersZipFileOperationCompleted = AddressOf Me.OnOBMENO_AshEMV_Get_BatchAnswersZipFileOperationCompleted
            End If
            ' The outgoing BinFile is part of the message body, matching the ByRef parameter on
            ' the synchronous method.
            Me.InvokeAsync("OBMENO_AshEMV_Get_BatchAnswersZipFile", New Object() {TerminalNum, Password, TransactionID, BinFile}, Me.OBMENO_AshEMV_Get_BatchAnswersZipFileOperationCompleted, userState)
        End Sub
        
        Private Sub OnOBMENO_AshEMV_Get_BatchAnswersZipFileOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_AshEMV_Get_BatchAnswersZipFileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Index 1 of the results passed on here is the decoded Byte() array and index 0
                ' the Integer status.
                RaiseEvent OBMENO_AshEMV_Get_BatchAnswersZipFileCompleted(Me, New OBMENO_AshEMV_Get_BatchAnswersZipFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_AshEMV_Ack_BatchAnswersZipFile", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_AshEMV_Ack_BatchAnswersZipFile(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String) As Integer
            ' Like the text Ack call, only the status code comes back; no output parameter is
            ' updated.
            Dim results() As Object = Me.Invoke("OBMENO_AshEMV_Ack_BatchAnswersZipFile", New Object() {TerminalNum, Password, TransactionID})
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_Ack_BatchAnswersZipFileAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String)
            ' Passing Nothing for userState means the handler receives Nothing as UserState for
            ' calls started through this overload.
            Me.OBMENO_AshEMV_Ack_BatchAnswersZipFileAsync(TerminalNum, Password, TransactionID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_Ack_BatchAnswersZipFileAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal userState As Object)
            If (Me.OBMENO_AshEMV_Ack_BatchAnswersZipFileOperationCompleted Is Nothing) Then
                Me.OBMENO_AshEMV_Ack_BatchAnswersZipFileOperationCompleted = AddressOf Me.OnOBMENO_AshEMV_Ack_BatchAnswersZipFileOperationCompleted
            End If
            ' The method name string ties this async call to the attributes on
            ' OBMENO_AshEMV_Ack_BatchAnswersZipFile; a misspelt name would not find that method
            ' and the call would fail.
            Me.InvokeAsync("OBMENO_AshEMV_Ack_BatchAnswersZipFile", New Object() {TerminalNum, Password, TransactionID}, Me.OBMENO_AshEMV_Ack_BatchAnswersZipFileOperationCompleted, userState)
        End Sub
        
        Private Sub OnOBMENO_AshEMV_Ack_BatchAnswersZipFileOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_AshEMV_Ack_BatchAnswersZipFileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OBMENO_AshEMV_Ack_BatchAnswersZipFileCompleted(Me, New OBMENO_AshEMV_Ack_BatchAnswersZipFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_AshEMV_Put_BatchRequestsTXT", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_AshEMV_Put_BatchRequestsTXT(ByVal TerminalNUM As String, ByVal Password As String, ByRef TransactionID As String, ByVal TxtFile As String) As Integer
            ' The Put operations spell the first parameter TerminalNUM, while the Get and Ack
            ' operations use TerminalNum. In wrapped literal style parameter names become XML
            ' element names, and XML is case-sensitive, so each spelling must be kept as it is.
            Dim results() As Object = Me.Invoke("OBMENO_AshEMV_Put_BatchRequestsTXT", New Object() {TerminalNUM, Password, TransactionID, TxtFile})
            ' The batch upload returns its TransactionID in index 1 of the reply, the same layout
            ' as the other Put operations.
            TransactionID = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_Put_BatchRequestsTXTAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal TxtFile As String)
            Me.OBMENO_AshEMV_Put_BatchRequestsTXTAsync(TerminalNUM, Password, TransactionID, TxtFile, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_Put_BatchRequestsTXTAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal TxtFile As String, ByVal userState As Object)
            If (Me.OBMENO_AshEMV_Put_BatchRequestsTXTOperationCompleted Is Nothing) Then
                Me.OBMENO_AshEMV_Put_BatchRequestsTXTOperationCompleted = AddressOf Me.OnOBMENO_AshEMV_Put_BatchRequestsTXTOperationCompleted
            End If
            ' The order of TerminalNUM, Password, TransactionID and TxtFile here must stay aligned
            ' with the synchronous method's parameter order.
            Me.InvokeAsync("OBMENO_AshEMV_Put_BatchRequestsTXT", New Object() {TerminalNUM, Password, TransactionID, TxtFile}, Me.OBMENO_AshEMV_Put_BatchRequestsTXTOperationCompleted, userState)
        End Sub
        
        Private Sub OnOBMENO_AshEMV_Put_BatchRequestsTXTOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_AshEMV_Put_BatchRequestsTXTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OBMENO_AshEMV_Put_BatchRequestsTXTCompleted(Me, New OBMENO_AshEMV_Put_BatchRequestsTXTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_AshEMV_Get_BatchAnswersTXT", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_AshEMV_Get_BatchAnswersTXT(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByRef TxtFile As String) As Integer
            Dim results() As Object = Me.Invoke("OBMENO_AshEMV_Get_BatchAnswersTXT", New Object() {TerminalNum, Password, TransactionID, TxtFile})
            ' Text returned for the batch answers replaces the caller's TxtFile after the call.
            TxtFile = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_Get_BatchAnswersTXTAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal TxtFile As String)
            Me.OBMENO_AshEMV_Get_BatchAnswersTXTAsync(TerminalNum, Password, TransactionID, TxtFile, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_Get_BatchAnswersTXTAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal TxtFile As String, ByVal userState As Object)
            If (Me.OBMENO_AshEMV_Get_BatchAnswersTXTOperationCompleted Is Nothing) Then
                Me.OBMENO_AshEMV_Get_BatchAnswersTXTOperationCompleted = AddressOf Me.OnOBMENO_AshEMV_Get_BatchAnswersTXTOperationCompleted
            End If
            ' The outgoing TxtFile value is serialised into this request, as in the synchronous
            ' call.
            Me.InvokeAsync("OBMENO_AshEMV_Get_BatchAnswersTXT", New Object() {TerminalNum, Password, TransactionID, TxtFile}, Me.OBMENO_AshEMV_Get_BatchAnswersTXTOperationCompleted, userState)
        End Sub
        
        Private Sub OnOBMENO_AshEMV_Get_BatchAnswersTXTOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_AshEMV_Get_BatchAnswersTXTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OBMENO_AshEMV_Get_BatchAnswersTXTCompleted(Me, New OBMENO_AshEMV_Get_BatchAnswersTXTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_AshEMV_Ack_BatchAnswersTXT", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_AshEMV_Ack_BatchAnswersTXT(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String) As Integer
            Dim results() As Object = Me.Invoke("OBMENO_AshEMV_Ack_BatchAnswersTXT", New Object() {TerminalNum, Password, TransactionID})
            ' Returns the status code alone; callers decide from it whether the acknowledgement
            ' was accepted.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_Ack_BatchAnswersTXTAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String)
            ' Delegates with a Nothing userState, like the other short overloads.
            Me.OBMENO_AshEMV_Ack_BatchAnswersTXTAsync(TerminalNum, Password, TransactionID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_Ack_BatchAnswersTXTAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal userState As Object)
            If (Me.OBMENO_AshEMV_Ack_BatchAnswersTXTOperationCompleted Is Nothing) Then
                Me.OBMENO_AshEMV_Ack_BatchAnswersTXTOperationCompleted = AddressOf Me.OnOBMENO_AshEMV_Ack_BatchAnswersTXTOperationCompleted
            End If
            ' Three values are sent, matching OBMENO_AshEMV_Ack_BatchAnswersTXT exactly.
            Me.InvokeAsync("OBMENO_AshEMV_Ack_BatchAnswersTXT", New Object() {TerminalNum, Password, TransactionID}, Me.OBMENO_AshEMV_Ack_BatchAnswersTXTOperationCompleted, userState)
        End Sub
        
        Private Sub OnOBMENO_AshEMV_Ack_BatchAnswersTXTOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_AshEMV_Ack_BatchAnswersTXTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OBMENO_AshEMV_Ack_BatchAnswersTXTCompleted(Me, New OBMENO_AshEMV_Ack_BatchAnswersTXTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_CC_Transaction", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_CC_Transaction(ByVal TerminalNUM As String, ByVal Password As String, ByRef TransactionID As String, ByVal CardNum As String, ByVal CardExpiry As String, ByVal TransSum As Double, ByVal TransPoints As Double, ByVal Last4Digits As String, ByVal CVV2 As String, ByVal ID As String, ByVal TransCurrency As String, ByVal ISO_Currency As String, ByVal CreditType As Integer, ByVal ApprovalCode As String, ByVal FirstPayment As Double, ByVal FixedPayment As Double, ByVal NumOfFixedPayments As Integer, ByVal TransRef As String, ByVal J_Prm As Integer, ByVal Z_Prm As String, ByVal Q_Prm As String, ByVal R_Prm As String, ByRef Answer As String, ByRef MerchantNote As String, ByRef ClientNote As String) As Integer
            ' All 25 parameters are sent in declaration order, including the current values of the
            ' ByRef TransactionID, Answer, MerchantNote and ClientNote. Amounts and payment
            ' figures go as Double, and CreditType, NumOfFixedPayments and J_Prm go as Integer.
            Dim results() As Object = Me.Invoke("OBMENO_CC_Transaction", New Object() {TerminalNUM, Password, TransactionID, CardNum, CardExpiry, TransSum, TransPoints, Last4Digits, CVV2, ID, TransCurrency, ISO_Currency, CreditType, ApprovalCode, FirstPayment, FixedPayment, NumOfFixedPayments, TransRef, J_Prm, Z_Prm, Q_Prm, R_Prm, Answer, MerchantNote, ClientNote})
            ' The reply array has five entries. Index 0 is the status code, and indices 1 to 4 are
            ' the ByRef parameters in declaration order: TransactionID, Answer, MerchantNote,
            ' ClientNote. Adding or reordering a ByRef parameter would shift these indices.
            TransactionID = CType(results(1),String)
            ' Answer, MerchantNote and ClientNote are each overwritten from the reply, so values
            ' passed in for them survive only if the service echoes them back.
            Answer = CType(results(2),String)
            MerchantNote = CType(results(3),String)
            ClientNote = CType(results(4),String)
            ' The status is returned only after all four output strings have been copied, so a
            ' failed cast on any of them throws before the caller sees a code.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_CC_TransactionAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal CardNum As String, ByVal CardExpiry As String, ByVal TransSum As Double, ByVal TransPoints As Double, ByVal Last4Digits As String, ByVal CVV2 As String, ByVal ID As String, ByVal TransCurrency As String, ByVal ISO_Currency As String, ByVal CreditType As Integer, ByVal ApprovalCode As String, ByVal FirstPayment As Double, ByVal FixedPayment As Double, ByVal NumOfFixedPayments As Integer, ByVal TransRef As String, ByVal J_Prm As Integer, ByVal Z_Prm As String, ByVal Q_Prm As String, ByVal R_Prm As String, ByVal Answer As String, ByVal MerchantNote As String, ByVal ClientNote As String)
            ' Every argument, including Answer, MerchantNote and ClientNote, is passed ByVal. The
            ' four output strings come back only inside the Completed event's results at indices 1
            ' to 4.
            Me.OBMENO_CC_TransactionAsync(TerminalNUM, Password, TransactionID, CardNum, CardExpiry, TransSum, TransPoints, Last4Digits, CVV2, ID, TransCurrency, ISO_Currency, CreditType, ApprovalCode, FirstPayment, FixedPayment, NumOfFixedPayments, TransRef, J_Prm, Z_Prm, Q_Prm, R_Prm, Answer, MerchantNote, ClientNote, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OBMENO_CC_TransactionAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal CardNum As String, ByVal CardExpiry As String, ByVal TransSum As Double, ByVal TransPoints As Double, ByVal Last4Digits As String, ByVal CVV2 As String, ByVal ID As String, ByVal TransCurrency As String, ByVal ISO_Currency As String, ByVal CreditType As Integer, ByVal ApprovalCode As String, ByVal FirstPayment As Double, ByVal FixedPayment As Double, ByVal NumOfFixedPayments As Integer, ByVal TransRef As String, ByVal J_Prm As Integer, ByVal Z_Prm As String, ByVal Q_Prm As String, ByVal R_Prm As String, ByVal Answer As String, ByVal MerchantNote As String, ByVal ClientNote As String, ByVal userState As Object)
            ' The delegate for the card transaction is created once, on the first async call, and
            ' shared by all later calls.
            If (Me.OBMENO_CC_TransactionOperationCompleted Is Nothing) Then
                Me.OBMENO_CC_TransactionOperationCompleted = AddressOf Me.OnOBMENO_CC_TransactionOperationCompleted
            End If
            ' The array mirrors the synchronous call's 25 entries in the same order, so both forms
            ' send an identical message for the same arguments.
            Me.InvokeAsync("OBMENO_CC_Transaction", New Object() {TerminalNUM, Password, TransactionID, CardNum, CardExpiry, TransSum, TransPoints, Last4Digits, CVV2, ID, TransCurrency, ISO_Currency, CreditType, ApprovalCode, FirstPayment, FixedPayment, NumOfFixedPayments, TransRef, J_Prm, Z_Prm, Q_Prm, R_Prm, Answer, MerchantNote, ClientNote}, Me.OBMENO_CC_TransactionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' As with the other operations, nothing is raised and the result is lost when no handler
        ''' is attached to OBMENO_CC_TransactionCompleted.
        ''' </summary>
        Private Sub OnOBMENO_CC_TransactionOperationCompleted(ByVal arg As Object)
            ' The backing field is read when the reply arrives, so a handler attached after the
            ' call starts but before it completes still receives the result.
            If (Not (Me.OBMENO_CC_TransactionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args receive the full five-entry results array, which the handler
                ' reads the status code and returned strings from.
                RaiseEvent OBMENO_CC_TransactionCompleted(Me, New OBMENO_CC_TransactionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
