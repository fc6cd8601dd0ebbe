' Client proxy for one SOAP web service, built on the WSE 2.0 WebServicesClientProtocol base
' class. It exposes sixteen remote operations that take and return strings; only ThemeDelete
' returns a Boolean. Each operation can be called in three ways, and all of them go through the
' base class. A blocking call goes through Invoke, a Begin/End pair goes through BeginInvoke and
' EndInvoke, and an event-based XxxAsync call goes through InvokeAsync and later raises an
' XxxCompleted event. For each operation the proxy keeps one completion delegate in a private
' field, created on first use, which the base class calls when an async call finishes. That
' private handler copies the base arguments into the operation's own event-args type and raises
' the public event only if a handler is attached.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Namespace WASPLOADERSRV

    ''' <summary>
    ''' The binding attribute groups every SoapDocumentMethod below under one named SOAP binding.
    ''' DebuggerStepThrough keeps the debugger from stepping into these thin forwarding members. The
    ''' designer category makes the IDE open the class as code rather than as a design surface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Web.Services.WebServiceBindingAttribute(Name:="CWaspLoaderServiceSoap", [Namespace]:="http://tempuri.org/")> _
    Public Class CWaspLoaderService
        Inherits Microsoft.Web.Services2.WebServicesClientProtocol

        ''' <summary>
        ''' Completion callback for GetWaspFilebyIDAsync. It stays Nothing until the first such
        ''' call, then is set once and reused for every later call on this instance, so the delegate
        ''' is allocated only once. Each of the fifteen fields below follows the same rule for its
        ''' own operation.
        ''' </summary>
        Private GetWaspFilebyIDOperationCompleted As System.Threading.SendOrPostCallback

        Private GetWaspFileInfoByPathOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' Used only by GetWaspSceneGraphAsync and read nowhere else; clearing it would simply make
        ''' the next async call recreate it.
        ''' </summary>
        Private GetWaspSceneGraphOperationCompleted As System.Threading.SendOrPostCallback

        Private AddWaspFileOperationCompleted As System.Threading.SendOrPostCallback

        Private SaveAsOperationCompleted As System.Threading.SendOrPostCallback

        Private ThemeDeleteOperationCompleted As System.Threading.SendOrPostCallback

        Private ThemeExistOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' Belongs to DeleteWaspTheme, which is a separate remote operation from ThemeDelete above;
        ''' the two are not interchangeable.
        ''' </summary>
        Private DeleteWaspThemeOperationCompleted As System.Threading.SendOrPostCallback

        Private GetListTemplatesOperationCompleted As System.Threading.SendOrPostCallback

        Private CreateFolderOperationCompleted As System.Threading.SendOrPostCallback

        Private DeleteOperationCompleted As System.Threading.SendOrPostCallback

        Private RenameOperationCompleted As System.Threading.SendOrPostCallback

        Private MoveOperationCompleted As System.Threading.SendOrPostCallback

        Private GetWaspThemeOperationCompleted As System.Threading.SendOrPostCallback

        Private GetThemeListOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' The last of the sixteen cached callbacks. Adding a new operation means adding a field,
        ''' an event, a Completed handler and an event-args type in the same shape.
        ''' </summary>
        Private UndoDeleteOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' The parameterless constructor is the only one. The base constructor sets up the SOAP
        ''' client state before the endpoint is assigned.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            ' The endpoint is fixed at construction. A caller that targets another server must
            ' assign Url after New and before the first call, because each Invoke, BeginInvoke and
            ' InvokeAsync reads it when the request is sent.
            Me.Url = "http://waspserver/KERNELCONTROLLER/WASPLOADERSRV.ASMX"
        End Sub

        ''' <summary>
        ''' Raised once per finished GetWaspFilebyIDAsync call, on the synchronization context that
        ''' was current when the call was made, such as a Windows Forms UI thread. A failure is not
        ''' thrown; it is passed to the event args as the base error. The other Completed events
        ''' below behave the same way for their operations.
        ''' </summary>
        Public Event GetWaspFilebyIDCompleted As GetWaspFilebyIDCompletedEventHandler

        Public Event GetWaspFileInfoByPathCompleted As GetWaspFileInfoByPathCompletedEventHandler

        Public Event GetWaspSceneGraphCompleted As GetWaspSceneGraphCompletedEventHandler

        Public Event AddWaspFileCompleted As AddWaspFileCompletedEventHandler

        Public Event SaveAsCompleted As SaveAsCompletedEventHandler

        Public Event ThemeDeleteCompleted As ThemeDeleteCompletedEventHandler

        Public Event ThemeExistCompleted As ThemeExistCompletedEventHandler

        Public Event DeleteWaspThemeCompleted As DeleteWaspThemeCompletedEventHandler

        Public Event GetListTemplatesCompleted As GetListTemplatesCompletedEventHandler

        Public Event CreateFolderCompleted As CreateFolderCompletedEventHandler

        ''' <summary>
        ''' Fires only for the Delete operation; UndoDeleteCompleted is a separate event with its
        ''' own subscribers.
        ''' </summary>
        Public Event DeleteCompleted As DeleteCompletedEventHandler

        Public Event RenameCompleted As RenameCompletedEventHandler

        Public Event MoveCompleted As MoveCompletedEventHandler

        Public Event GetWaspThemeCompleted As GetWaspThemeCompletedEventHandler

        Public Event GetThemeListCompleted As GetThemeListCompletedEventHandler

        Public Event UndoDeleteCompleted As UndoDeleteCompletedEventHandler

        ''' <summary>
        ''' Document/literal wrapped: the three arguments travel as child elements of one request
        ''' element named after the operation. The first attribute argument is sent as the
        ''' SOAPAction header, so both must match the server's definition exactly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetWaspFilebyID", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetWaspFilebyID(ByVal sTemplateId As String, ByVal strFileType As String, ByVal sThemeType As String) As String
            ' Invoke looks up this method's SOAP metadata by the name string, so the string must
            ' stay equal to the method's own name. The array must list the arguments in declared
            ' parameter order because they are serialized by position. A SOAP fault from the
            ' server surfaces here as a SoapException.
            Dim results() As Object = Me.Invoke("GetWaspFilebyID", New Object() {sTemplateId, strFileType, sThemeType})
            ' results holds the decoded return value at index 0, followed by any out parameters,
            ' of which there are none here. An absent value comes back as Nothing, which CType
            ' passes through unchanged for String.
            Return CType(results(0), String)
        End Function

        Public Function BeginGetWaspFilebyID(ByVal sTemplateId As String, ByVal strFileType As String, ByVal sThemeType As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the request without blocking and returns the handle the caller must later
            ' pass to EndGetWaspFilebyID. The callback, if given, runs when the response arrives,
            ' and asyncState is handed back through the handle's AsyncState.
            Return Me.BeginInvoke("GetWaspFilebyID", New Object() {sTemplateId, strFileType, sThemeType}, callback, asyncState)
        End Function

        Public Function EndGetWaspFilebyID(ByVal asyncResult As System.IAsyncResult) As String
            ' EndInvoke waits if the request has not finished yet. It rethrows any transport or
            ' SOAP error here, so errors from the Begin call are seen only when End is called.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

        Public Overloads Sub GetWaspFilebyIDAsync(ByVal sTemplateId As String, ByVal strFileType As String, ByVal sThemeType As String)
            ' Convenience overload that passes Nothing as userState. The call then carries no
            ' token to identify it in the completion event or in CancelAsync.
            Me.GetWaspFilebyIDAsync(sTemplateId, strFileType, sThemeType, Nothing)
        End Sub

        Public Overloads Sub GetWaspFilebyIDAsync(ByVal sTemplateId As String, ByVal strFileType As String, ByVal sThemeType As String, ByVal userState As Object)
            ' The delegate is created on first use without a lock. Two threads starting their
            ' first call at once may each create one, which does no harm because both point to the
            ' same handler.
            If (Me.GetWaspFilebyIDOperationCompleted Is Nothing) Then
                Me.GetWaspFilebyIDOperationCompleted = AddressOf Me.OnGetWaspFilebyIDOperationCompleted
            End If
            ' InvokeAsync captures the current synchronization context and later calls the cached
            ' delegate with an InvokeCompletedEventArgs. userState becomes that args' UserState
            ' and is also the key CancelAsync uses to find this call.
            Me.InvokeAsync("GetWaspFilebyID", New Object() {sTemplateId, strFileType, sThemeType}, Me.GetWaspFilebyIDOperationCompleted, userState)
        End Sub

        Private Sub OnGetWaspFilebyIDOperationCompleted(ByVal arg As Object)
            ' Reads the event's hidden backing field, which Visual Basic names after the event
            ' plus "Event". With no subscriber, the finished call is discarded, including any
            ' error it carried.
            If (Not (Me.GetWaspFilebyIDCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands its callback an InvokeCompletedEventArgs. Its Results, Error,
                ' Cancelled and UserState are passed one to one into the operation-specific args
                ' below.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetWaspFilebyIDCompleted(Me, New GetWaspFilebyIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Takes a single parameter, so the wrapped request element has exactly one child, named
        ''' WaspFileName after the parameter.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetWaspFileInfoByPath", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetWaspFileInfoByPath(ByVal WaspFileName As String) As String
            ' The one-element array mirrors the single parameter. Passing a Nothing file name
            ' still sends the request, with that element serialized as absent or nil.
            Dim results() As Object = Me.Invoke("GetWaspFileInfoByPath", New Object() {WaspFileName})
            Return CType(results(0), String)
        End Function

        Public Function BeginGetWaspFileInfoByPath(ByVal WaspFileName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The same argument array as the blocking call. The Begin and blocking forms differ
            ' only in who waits for the response.
            Return Me.BeginInvoke("GetWaspFileInfoByPath", New Object() {WaspFileName}, callback, asyncState)
        End Function

        Public Function EndGetWaspFileInfoByPath(ByVal asyncResult As System.IAsyncResult) As String
            ' Must receive the handle returned by BeginGetWaspFileInfoByPath on this same
            ' instance; a handle from another operation is not decoded as this one's response.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

        Public Overloads Sub GetWaspFileInfoByPathAsync(ByVal WaspFileName As String)
            Me.GetWaspFileInfoByPathAsync(WaspFileName, Nothing)
        End Sub

        ''' <summary>
        ''' Each call with a distinct userState runs on its own. The cached delegate is shared, but
        ''' the per-call state travels through userState.
        ''' </summary>
        Public Overloads Sub GetWaspFileInfoByPathAsync(ByVal WaspFileName As String, ByVal userState As Object)
            If (Me.GetWaspFileInfoByPathOperationCompleted Is Nothing) Then
                Me.GetWaspFileInfoByPathOperationCompleted = AddressOf Me.OnGetWaspFileInfoByPathOperationCompleted
            End If
            Me.InvokeAsync("GetWaspFileInfoByPath", New Object() {WaspFileName}, Me.GetWaspFileInfoByPathOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Runs on the context captured by GetWaspFileInfoByPathAsync. Handlers attached to the
        ''' event can therefore update UI objects created on that context.
        ''' </summary>
        Private Sub OnGetWaspFileInfoByPathOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetWaspFileInfoByPathCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetWaspFileInfoByPathCompleted(Me, New GetWaspFileInfoByPathCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' This operation also carries an integer version, so its request element has four
        ''' children; sVersion is written as an XML integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetWaspSceneGraph", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetWaspSceneGraph(ByVal sTemplateId As String, ByVal strFileType As String, ByVal sThemeType As String, ByVal sVersion As Integer) As String
            ' sVersion is boxed into the array as an Integer. A caller that leaves it at 0 still
            ' sends 0, because a value type cannot be omitted.
            Dim results() As Object = Me.Invoke("GetWaspSceneGraph", New Object() {sTemplateId, strFileType, sThemeType, sVersion})
            Return CType(results(0), String)
        End Function

        Public Function BeginGetWaspSceneGraph(ByVal sTemplateId As String, ByVal strFileType As String, ByVal sThemeType As String, ByVal sVersion As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The argument order here must match GetWaspSceneGraph exactly. Swapping the string
            ' arguments would still compile but send them under the wrong element names.
            Return Me.BeginInvoke("GetWaspSceneGraph", New Object() {sTemplateId, strFileType, sThemeType, sVersion}, callback, asyncState)
        End Function

        Public Function EndGetWaspSceneGraph(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Forwards with userState Nothing, which makes the call anonymous to the event and to
        ''' CancelAsync.
        ''' </summary>
        Public Overloads Sub GetWaspSceneGraphAsync(ByVal sTemplateId As String, ByVal strFileType As String, ByVal sThemeType As String, ByVal sVersion As Integer)
            Me.GetWaspSceneGraphAsync(sTemplateId, strFileType, sThemeType, sVersion, Nothing)
        End Sub

        Public Overloads Sub GetWaspSceneGraphAsync(ByVal sTemplateId As String, ByVal strFileType As String, ByVal sThemeType As String, ByVal sVersion As Integer, ByVal userState As Object)
            If (Me.GetWaspSceneGraphOperationCompleted Is Nothing) Then
                Me.GetWaspSceneGraphOperationCompleted = AddressOf Me.OnGetWaspSceneGraphOperationCompleted
            End If
            ' The same four values in the same order as the blocking form. A change to one form
            ' must be repeated in the other two.
            Me.InvokeAsync("GetWaspSceneGraph", New Object() {sTemplateId, strFileType, sThemeType, sVersion}, Me.GetWaspSceneGraphOperationCompleted, userState)
        End Sub

        Private Sub OnGetWaspSceneGraphOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetWaspSceneGraphCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetWaspSceneGraphCompleted(Me, New GetWaspSceneGraphCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' AddWaspFile sends a file name plus type strings; the returned string is the server's
        ''' reply, passed back unchanged.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/AddWaspFile", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function AddWaspFile(ByVal sWaspFileName As String, ByVal sFileType As String, ByVal sThemeType As String) As String
            ' Argument order is sWaspFileName, sFileType, sThemeType, which is the order of the
            ' declared parameters.
            Dim results() As Object = Me.Invoke("AddWaspFile", New Object() {sWaspFileName, sFileType, sThemeType})
            Return CType(results(0), String)
        End Function

        Public Function BeginAddWaspFile(ByVal sWaspFileName As String, ByVal sFileType As String, ByVal sThemeType As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddWaspFile", New Object() {sWaspFileName, sFileType, sThemeType}, callback, asyncState)
        End Function

        Public Function EndAddWaspFile(ByVal asyncResult As System.IAsyncResult) As String
            ' Blocks until AddWaspFile's response is in if the Begin call has not completed, then
            ' casts its first result to String.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

        Public Overloads Sub AddWaspFileAsync(ByVal sWaspFileName As String, ByVal sFileType As String, ByVal sThemeType As String)
            Me.AddWaspFileAsync(sWaspFileName, sFileType, sThemeType, Nothing)
        End Sub

        ''' <summary>
        ''' Starting a second AddWaspFileAsync reuses the delegate cached by the first. Both
        ''' completions reach the same event and can be told apart only by userState.
        ''' </summary>
        Public Overloads Sub AddWaspFileAsync(ByVal sWaspFileName As String, ByVal sFileType As String, ByVal sThemeType As String, ByVal userState As Object)
            If (Me.AddWaspFileOperationCompleted Is Nothing) Then
                Me.AddWaspFileOperationCompleted = AddressOf Me.OnAddWaspFileOperationCompleted
            End If
            Me.InvokeAsync("AddWaspFile", New Object() {sWaspFileName, sFileType, sThemeType}, Me.AddWaspFileOperationCompleted, userState)
        End Sub

        Private Sub OnAddWaspFileOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddWaspFileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddWaspFileCompleted(Me, New AddWaspFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' SaveAs takes the old template id first and then the new file name, file type and theme
        ''' type, four elements in total.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveAs", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function SaveAs(ByVal sOldTemplateId As String, ByVal sWaspFileName As String, ByVal sFileType As String, ByVal sThemeType As String) As String
            ' sOldTemplateId goes first in the array. Reordering it after sWaspFileName would
            ' compile but swap the two values on the wire.
            Dim results() As Object = Me.Invoke("SaveAs", New Object() {sOldTemplateId, sWaspFileName, sFileType, sThemeType})
            Return CType(results(0), String)
        End Function

        Public Function BeginSaveAs(ByVal sOldTemplateId As String, ByVal sWaspFileName As String, ByVal sFileType As String, ByVal sThemeType As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SaveAs", New Object() {sOldTemplateId, sWaspFileName, sFileType, sThemeType}, callback, asyncState)
        End Function

        Public Function EndSaveAs(ByVal asyncResult As System.IAsyncResult) As String
            ' As with every End method, errors from the remote SaveAs are thrown here rather than
            ' in BeginSaveAs.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

        Public Overloads Sub SaveAsAsync(ByVal sOldTemplateId As String, ByVal sWaspFileName As String, ByVal sFileType As String, ByVal sThemeType As String)
            Me.SaveAsAsync(sOldTemplateId, sWaspFileName, sFileType, sThemeType, Nothing)
        End Sub

        Public Overloads Sub SaveAsAsync(ByVal sOldTemplateId As String, ByVal sWaspFileName As String, ByVal sFileType As String, ByVal sThemeType As String, ByVal userState As Object)
            If (Me.SaveAsOperationCompleted Is Nothing) Then
                Me.SaveAsOperationCompleted = AddressOf Me.OnSaveAsOperationCompleted
            End If
            Me.InvokeAsync("SaveAs", New Object() {sOldTemplateId, sWaspFileName, sFileType, sThemeType}, Me.SaveAsOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Same shape as the other handlers. Only the event name and the SaveAsCompletedEventArgs
        ''' type tie it to SaveAs.
        ''' </summary>
        Private Sub OnSaveAsOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveAsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveAsCompleted(Me, New SaveAsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The only operation whose response is a Boolean; every other operation returns a string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ThemeDelete", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ThemeDelete(ByVal sWaspThemeID As String, ByVal sFileType As String) As Boolean
            Dim results() As Object = Me.Invoke("ThemeDelete", New Object() {sWaspThemeID, sFileType})
            ' CType on a Nothing result yields False in Visual Basic, so a missing value reads the
            ' same as a real False from the server.
            Return CType(results(0), Boolean)
        End Function

        Public Function BeginThemeDelete(ByVal sWaspThemeID As String, ByVal sFileType As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ThemeDelete", New Object() {sWaspThemeID, sFileType}, callback, asyncState)
        End Function

        Public Function EndThemeDelete(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The same Boolean conversion as the blocking form, so Nothing again becomes False.
            Return CType(results(0), Boolean)
        End Function

        Public Overloads Sub ThemeDeleteAsync(ByVal sWaspThemeID As String, ByVal sFileType As String)
            Me.ThemeDeleteAsync(sWaspThemeID, sFileType, Nothing)
        End Sub

        ''' <summary>
        ''' The Boolean result reaches subscribers through ThemeDeleteCompletedEventArgs, built from
        ''' the raw Results array.
        ''' </summary>
        Public Overloads Sub ThemeDeleteAsync(ByVal sWaspThemeID As String, ByVal sFileType As String, ByVal userState As Object)
            If (Me.ThemeDeleteOperationCompleted Is Nothing) Then
                Me.ThemeDeleteOperationCompleted = AddressOf Me.OnThemeDeleteOperationCompleted
            End If
            Me.InvokeAsync("ThemeDelete", New Object() {sWaspThemeID, sFileType}, Me.ThemeDeleteOperationCompleted, userState)
        End Sub

        Private Sub OnThemeDeleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.ThemeDeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ThemeDeleteCompleted(Me, New ThemeDeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' ThemeExist returns a string, not a Boolean, so callers must interpret the reply text
        ''' themselves.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ThemeExist", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ThemeExist(ByVal sWaspFileID As String, ByVal sFileType As String, ByVal sThemeType As String) As String
            ' Parameter order is file id, file type, then theme type, matching GetWaspFilebyID.
            Dim results() As Object = Me.Invoke("ThemeExist", New Object() {sWaspFileID, sFileType, sThemeType})
            Return CType(results(0), String)
        End Function

        Public Function BeginThemeExist(ByVal sWaspFileID As String, ByVal sFileType As String, ByVal sThemeType As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ThemeExist", New Object() {sWaspFileID, sFileType, sThemeType}, callback, asyncState)
        End Function

        Public Function EndThemeExist(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

        Public Overloads Sub ThemeExistAsync(ByVal sWaspFileID As String, ByVal sFileType As String, ByVal sThemeType As String)
            Me.ThemeExistAsync(sWaspFileID, sFileType, sThemeType, Nothing)
        End Sub

        Public Overloads Sub ThemeExistAsync(ByVal sWaspFileID As String, ByVal sFileType As String, ByVal sThemeType As String, ByVal userState As Object)
            If (Me.ThemeExistOperationCompleted Is Nothing) Then
                Me.ThemeExistOperationCompleted = AddressOf Me.OnThemeExistOperationCompleted
            End If
            ' The same three values as the blocking call, so a change to one form must be made in
            ' the other two as well.
            Me.InvokeAsync("ThemeExist", New Object() {sWaspFileID, sFileType, sThemeType}, Me.ThemeExistOperationCompleted, userState)
        End Sub

        Private Sub OnThemeExistOperationCompleted(ByVal arg As Object)
            If (Not (Me.ThemeExistCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ThemeExistCompleted(Me, New ThemeExistCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' DeleteWaspTheme puts sThemeType before sFileType, the reverse of ThemeExist and
        ''' GetWaspFilebyID. Both are strings, so a caller who swaps them gets no compile error.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DeleteWaspTheme", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function DeleteWaspTheme(ByVal sWaspFileID As String, ByVal sThemeType As String, ByVal sFileType As String) As String
            ' The array keeps the declared order, theme type second and file type third; it must
            ' not be aligned with the other operations.
            Dim results() As Object = Me.Invoke("DeleteWaspTheme", New Object() {sWaspFileID, sThemeType, sFileType})
            Return CType(results(0), String)
        End Function

        Public Function BeginDeleteWaspTheme(ByVal sWaspFileID As String, ByVal sThemeType As String, ByVal sFileType As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The Begin form keeps the same reversed order as the blocking call.
            Return Me.BeginInvoke("DeleteWaspTheme", New Object() {sWaspFileID, sThemeType, sFileType}, callback, asyncState)
        End Function

        Public Function EndDeleteWaspTheme(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

        Public Overloads Sub DeleteWaspThemeAsync(ByVal sWaspFileID As String, ByVal sThemeType As String, ByVal sFileType As String)
            Me.DeleteWaspThemeAsync(sWaspFileID, sThemeType, sFileType, Nothing)
        End Sub

        Public Overloads Sub DeleteWaspThemeAsync(ByVal sWaspFileID As String, ByVal sThemeType As String, ByVal sFileType As String, ByVal userState As Object)
            If (Me.DeleteWaspThemeOperationCompleted Is Nothing) Then
                Me.DeleteWaspThemeOperationCompleted = AddressOf Me.OnDeleteWaspThemeOperationCompleted
            End If
            ' The async form also sends sThemeType before sFileType, so all three forms stay
            ' consistent.
            Me.InvokeAsync("DeleteWaspTheme", New Object() {sWaspFileID, sThemeType, sFileType}, Me.DeleteWaspThemeOperationCompleted, userState)
        End Sub

        Private Sub OnDeleteWaspThemeOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteWaspThemeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteWaspThemeCompleted(Me, New DeleteWaspThemeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Here the version travels as a string (sVersionNo), unlike GetWaspSceneGraph, which sends
        ''' an integer sVersion.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetListTemplates", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetListTemplates(ByVal sVersionNo As String, ByVal sFolderName As String, ByVal sTypeName As String) As String
            ' The order is version, folder name, then type name, the order the request element's
            ' children are written in.
            Dim results() As Object = Me.Invoke("GetListTemplates", New Object() {sVersionNo, sFolderName, sTypeName})
            Return CType(results(0), String)
        End Function

        Public Function BeginGetListTemplates(ByVal sVersionNo As String, ByVal sFolderName As String, ByVal sTypeName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetListTemplates", New Object() {sVersionNo, sFolderName, sTypeName}, callback, asyncState)
        End Function

        Public Function EndGetListTemplates(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

        Public Overloads Sub GetListTemplatesAsync(ByVal sVersionNo As String, ByVal sFolderName As String, ByVal sTypeName As String)
            Me.GetListTemplatesAsync(sVersionNo, sFolderName, sTypeName, Nothing)
        End Sub

        Public Overloads Sub GetListTemplatesAsync(ByVal sVersionNo As String, ByVal sFolderName As String, ByVal sTypeName As String, ByVal userState As Object)
            If (Me.GetListTemplatesOperationCompleted Is Nothing) Then
                Me.GetListTemplatesOperationCompleted = AddressOf Me.OnGetListTemplatesOperationCompleted
            End If
            ' The listing arrives as a single string in the completion event; the proxy does not
            ' parse it.
            Me.InvokeAsync("GetListTemplates", New Object() {sVersionNo, sFolderName, sTypeName}, Me.GetListTemplatesOperationCompleted, userState)
        End Sub

        Private Sub OnGetListTemplatesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetListTemplatesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetListTemplatesCompleted(Me, New GetListTemplatesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' CreateFolder is the first of the folder operations that pass sUserName as their last
        ''' argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CreateFolder", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function CreateFolder(ByVal sFullPath As String, ByVal sFolderName As String, ByVal sUserName As String) As String
            ' Path, folder name and user name are serialized in that order.
            Dim results() As Object = Me.Invoke("CreateFolder", New Object() {sFullPath, sFolderName, sUserName})
            Return CType(results(0), String)
        End Function

        Public Function BeginCreateFolder(ByVal sFullPath As String, ByVal sFolderName As String, ByVal sUserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CreateFolder", New Object() {sFullPath, sFolderName, sUserName}, callback, asyncState)
        End Function

        Public Function EndCreateFolder(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

        Public Overloads Sub CreateFolderAsync(ByVal sFullPath As String, ByVal sFolderName As String, ByVal sUserName As String)
            Me.CreateFolderAsync(sFullPath, sFolderName, sUserName, Nothing)
        End Sub

        ''' <summary>
        ''' userState lets several folder creations run at once and still be matched to their
        ''' completions.
        ''' </summary>
        Public Overloads Sub CreateFolderAsync(ByVal sFullPath As String, ByVal sFolderName As String, ByVal sUserName As String, ByVal userState As Object)
            If (Me.CreateFolderOperationCompleted Is Nothing) Then
                Me.CreateFolderOperationCompleted = AddressOf Me.OnCreateFolderOperationCompleted
            End If
            Me.InvokeAsync("CreateFolder", New Object() {sFullPath, sFolderName, sUserName}, Me.CreateFolderOperationCompleted, userState)
        End Sub

        Private Sub OnCreateFolderOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateFolderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateFolderCompleted(Me, New CreateFolderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Delete takes the path, a name, a type string and the user name. What is removed depends
        ''' only on what the server does with these values.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Delete", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function Delete(ByVal sFullPath As String, ByVal sFolderName As String, ByVal sType As String, ByVal sUserName As String) As String
            ' Four arguments in declared order. The remote method is named Delete, so the string
            ' must not be changed to match another operation.
            Dim results() As Object = Me.Invoke("Delete", New Object() {sFullPath, sFolderName, sType, sUserName})
            Return CType(results(0), String)
        End Function

        Public Function BeginDelete(ByVal sFullPath As String, ByVal sFolderName As String, ByVal sType As String, ByVal sUserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Delete", New Object() {sFullPath, sFolderName, sType, sUserName}, callback, asyncState)
        End Function

        Public Function EndDelete(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

        Public Overloads Sub DeleteAsync(ByVal sFullPath As String, ByVal sFolderName As String, ByVal sType As String, ByVal sUserName As String)
            Me.DeleteAsync(sFullPath, sFolderName, sType, sUserName, Nothing)
        End Sub

        ''' <summary>
        ''' The completion of this call raises DeleteCompleted only, never UndoDeleteCompleted.
        ''' </summary>
        Public Overloads Sub DeleteAsync(ByVal sFullPath As String, ByVal sFolderName As String, ByVal sType As String, ByVal sUserName As String, ByVal userState As Object)
            If (Me.DeleteOperationCompleted Is Nothing) Then
                Me.DeleteOperationCompleted = AddressOf Me.OnDeleteOperationCompleted
            End If
            Me.InvokeAsync("Delete", New Object() {sFullPath, sFolderName, sType, sUserName}, Me.DeleteOperationCompleted, userState)
        End Sub

        Private Sub OnDeleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteCompleted(Me, New DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Rename carries five strings, the most of any operation: path, old name, new name, type
        ''' and user name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Rename", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function Rename(ByVal sFullPath As String, ByVal sOldFileName As String, ByVal sNewFileName As String, ByVal sType As String, ByVal sUserName As String) As String
            ' sOldFileName precedes sNewFileName. Both are strings, so swapping the arguments
            ' compiles but reverses the rename on the server.
            Dim results() As Object = Me.Invoke("Rename", New Object() {sFullPath, sOldFileName, sNewFileName, sType, sUserName})
            Return CType(results(0), String)
        End Function

        Public Function BeginRename(ByVal sFullPath As String, ByVal sOldFileName As String, ByVal sNewFileName As String, ByVal sType As String, ByVal sUserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The same five-element array as the blocking form, in the same order.
            Return Me.BeginInvoke("Rename", New Object() {sFullPath, sOldFileName, sNewFileName, sType, sUserName}, callback, asyncState)
        End Function

        Public Function EndRename(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

        Public Overloads Sub RenameAsync(ByVal sFullPath As String, ByVal sOldFileName As String, ByVal sNewFileName As String, ByVal sType As String, ByVal sUserName As String)
            Me.RenameAsync(sFullPath, sOldFileName, sNewFileName, sType, sUserName, Nothing)
        End Sub

        ''' <summary>
        ''' Mirrors the other Async methods: the delegate is cached once, then InvokeAsync is called
        ''' with the five values and userState.
        ''' </summary>
        Public Overloads Sub RenameAsync(ByVal sFullPath As String, ByVal sOldFileName As String, ByVal sNewFileName As String, ByVal sType As String, ByVal sUserName As String, ByVal userState As Object)
            If (Me.RenameOperationCompleted Is Nothing) Then
                Me.RenameOperationCompleted = AddressOf Me.OnRenameOperationCompleted
            End If
            Me.InvokeAsync("Rename", New Object() {sFullPath, sOldFileName, sNewFileName, sType, sUserName}, Me.RenameOperationCompleted, userState)
        End Sub

        Private Sub OnRenameOperationCompleted(ByVal arg As Object)
            If (Not (Me.RenameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RenameCompleted(Me, New RenameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Move takes an old and a new path rather than a path plus names, followed by the type and
        ''' user name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Move", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function Move(ByVal sOldPath As String, ByVal sNewPath As String, ByVal sType As String, ByVal sUserName As String) As String
            ' sOldPath comes first. Reversing the two path arguments would still compile but send
            ' them under the wrong element names.
            Dim results() As Object = Me.Invoke("Move", New Object() {sOldPath, sNewPath, sType, sUserName})
            Return CType(results(0), String)
        End Function

        Public Function BeginMove(ByVal sOldPath As String, ByVal sNewPath As String, ByVal sType As String, ByVal sUserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Move", New Object() {sOldPath, sNewPath, sType, sUserName}, callback, asyncState)
        End Function

        Public Function EndMove(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

        Public Overloads Sub MoveAsync(ByVal sOldPath As String, ByVal sNewPath As String, ByVal sType As String, ByVal sUserName As String)
            Me.MoveAsync(sOldPath, sNewPath, sType, sUserName, Nothing)
        End Sub

        ''' <summary>
        ''' The completion of a move reaches MoveCompleted on the context captured here.
        ''' </summary>
        Public Overloads Sub MoveAsync(ByVal sOldPath As String, ByVal sNewPath As String, ByVal sType As String, ByVal sUserName As String, ByVal userState As Object)
            If (Me.MoveOperationCompleted Is Nothing) Then
                Me.MoveOperationCompleted = AddressOf Me.OnMoveOperationCompleted
            End If
            Me.InvokeAsync("Move", New Object() {sOldPath, sNewPath, sType, sUserName}, Me.MoveOperationCompleted, userState)
        End Sub

        Private Sub OnMoveOperationCompleted(ByVal arg As Object)
            If (Not (Me.MoveCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MoveCompleted(Me, New MoveCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' GetWaspTheme needs only a template id, so its request has one child element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetWaspTheme", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetWaspTheme(ByVal sTemplateId As String) As String
            ' Like GetWaspFileInfoByPath, this call wraps a single string in a one-element array.
            Dim results() As Object = Me.Invoke("GetWaspTheme", New Object() {sTemplateId})
            Return CType(results(0), String)
        End Function

        Public Function BeginGetWaspTheme(ByVal sTemplateId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetWaspTheme", New Object() {sTemplateId}, callback, asyncState)
        End Function

        Public Function EndGetWaspTheme(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

        Public Overloads Sub GetWaspThemeAsync(ByVal sTemplateId As String)
            Me.GetWaspThemeAsync(sTemplateId, Nothing)
        End Sub

        Public Overloads Sub GetWaspThemeAsync(ByVal sTemplateId As String, ByVal userState As Object)
            If (Me.GetWaspThemeOperationCompleted Is Nothing) Then
                Me.GetWaspThemeOperationCompleted = AddressOf Me.OnGetWaspThemeOperationCompleted
            End If
            ' The theme text arrives later through GetWaspThemeCompleted, not as a return value.
            Me.InvokeAsync("GetWaspTheme", New Object() {sTemplateId}, Me.GetWaspThemeOperationCompleted, userState)
        End Sub

        Private Sub OnGetWaspThemeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetWaspThemeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetWaspThemeCompleted(Me, New GetWaspThemeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' GetThemeList takes no parameters, so its wrapped request element is sent empty.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetThemeList", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetThemeList() As String
            ' New Object(-1) {} creates an array with no elements, which matches the operation's
            ' empty parameter list.
            Dim results() As Object = Me.Invoke("GetThemeList", New Object(-1) {})
            Return CType(results(0), String)
        End Function

        Public Function BeginGetThemeList(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The Begin form also sends the empty argument array, so only callback and asyncState
            ' vary between calls.
            Return Me.BeginInvoke("GetThemeList", New Object(-1) {}, callback, asyncState)
        End Function

        Public Function EndGetThemeList(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

        Public Overloads Sub GetThemeListAsync()
            ' With no parameters, userState is the only thing that distinguishes one
            ' GetThemeListAsync call from another.
            Me.GetThemeListAsync(Nothing)
        End Sub

        Public Overloads Sub GetThemeListAsync(ByVal userState As Object)
            If (Me.GetThemeListOperationCompleted Is Nothing) Then
                Me.GetThemeListOperationCompleted = AddressOf Me.OnGetThemeListOperationCompleted
            End If
            ' The empty array is created fresh on every call, so no argument state is shared
            ' between concurrent list requests.
            Me.InvokeAsync("GetThemeList", New Object(-1) {}, Me.GetThemeListOperationCompleted, userState)
        End Sub

        Private Sub OnGetThemeListOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetThemeListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetThemeListCompleted(Me, New GetThemeListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' UndoDelete sends only a type and a user name, with no path or item name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UndoDelete", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function UndoDelete(ByVal sType As String, ByVal sUserName As String) As String
            ' Two elements in declared order, type first and then user name.
            Dim results() As Object = Me.Invoke("UndoDelete", New Object() {sType, sUserName})
            Return CType(results(0), String)
        End Function

        Public Function BeginUndoDelete(ByVal sType As String, ByVal sUserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("UndoDelete", New Object() {sType, sUserName}, callback, asyncState)
        End Function

        Public Function EndUndoDelete(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

        Public Overloads Sub UndoDeleteAsync(ByVal sType As String, ByVal sUserName As String)
            Me.UndoDeleteAsync(sType, sUserName, Nothing)
        End Sub

        ''' <summary>
        ''' Its completion raises UndoDeleteCompleted on the context that was current when this
        ''' method was called.
        ''' </summary>
        Public Overloads Sub UndoDeleteAsync(ByVal sType As String, ByVal sUserName As String, ByVal userState As Object)
            If (Me.UndoDeleteOperationCompleted Is Nothing) Then
                Me.UndoDeleteOperationCompleted = AddressOf Me.OnUndoDeleteOperationCompleted
            End If
            Me.InvokeAsync("UndoDelete", New Object() {sType, sUserName}, Me.UndoDeleteOperationCompleted, userState)
        End Sub

        Private Sub OnUndoDeleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.UndoDeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UndoDeleteCompleted(Me, New UndoDeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Shadows replaces the base class's protected CancelAsync with a public one that only
        ''' forwards the call. Callers can then abort a pending XxxAsync call by passing the same
        ''' userState object they gave it; Begin/End calls are not tracked by this key.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class

End Namespace
