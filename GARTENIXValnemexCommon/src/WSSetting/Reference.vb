' SOAP client for a remote GetInfo operation that returns an array of JapaneseEraInfo records,
' called either synchronously or through an event-based asynchronous path. The constructor takes
' the endpoint from application settings and turns on default credentials when that endpoint is
' localhost on a port of 1024 or above. The shadowed Url and UseDefaultCredentials properties
' share a flag, so that this automatic choice is undone when the URL moves elsewhere, unless a
' caller set credentials directly. Asynchronous results flow from GetInfoAsync through InvokeAsync
' to OnGetInfoOperationCompleted, which raises GetInfoCompleted with a GetInfoCompletedEventArgs.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSSetting
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WSSettingSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class WSSetting
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Created on the first asynchronous call and reused by every later one; it routes each
        ''' completion back to OnGetInfoOperationCompleted.
        ''' </summary>
        Private GetInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while credentials were switched on automatically for a local endpoint; the
        ''' Url setter uses it to decide whether it may switch them off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.Valnemex_Common_WSSetting_WSSetting
            ' Example: a URL on localhost at port 8080 passes (8080 >= 1024, host matches ignoring
            ' case), so default credentials are enabled and the flag stays False.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the flag is True, so later Url changes never alter the
                ' credential setting.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Resets credentials only when all three hold: the old URL is local, the setting
                ' was automatic, and the new URL is not local. Moving from localhost:8080 to a
                ' remote host clears them, while a caller's explicit choice is kept.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment, even of the current value, counts as explicit and stops the Url
                ' setter from changing credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event GetInfoCompleted As GetInfoCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetInfo", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetInfo() As JapaneseEraInfo()
            ' GetInfo takes no parameters, so an empty argument array is sent; element 0 of the
            ' result holds the deserialized response.
            Dim results() As Object = Me.Invoke("GetInfo", New Object(-1) {})
            Return CType(results(0),JapaneseEraInfo())
        End Function
        
        Public Overloads Sub GetInfoAsync()
            Me.GetInfoAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetInfoAsync(ByVal userState As Object)
            If (Me.GetInfoOperationCompleted Is Nothing) Then
                Me.GetInfoOperationCompleted = AddressOf Me.OnGetInfoOperationCompleted
            End If
            ' userState is handed back in the completion arguments and is also the key that
            ' CancelAsync uses to cancel this call.
            Me.InvokeAsync("GetInfo", New Object(-1) {}, Me.GetInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetInfoOperationCompleted(ByVal arg As Object)
            ' With no subscriber the completion is dropped, including any error it carried.
            If (Not (Me.GetInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetInfoCompleted(Me, New GetInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing returns False before any parsing; a relative or malformed string makes the
            ' Uri constructor throw. A localhost URL on port 80 also returns False because 80 <
            ' 1024.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Record filled by XML deserialization from the GetInfo response; each property simply reads
    ''' or writes its backing field, with no checks.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class JapaneseEraInfo
        
        Private startDateField As Date
        
        Private eraCodeField As Integer
        
        Private nameField As String
        
        Private englishNameField As String
        
        Public Property StartDate() As Date
            Get
                Return Me.startDateField
            End Get
            Set
                Me.startDateField = value
            End Set
        End Property
        
        Public Property EraCode() As Integer
            Get
                Return Me.eraCodeField
            End Get
            Set
                Me.eraCodeField = value
            End Set
        End Property
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property EnglishName() As String
            Get
                Return Me.englishNameField
            End Get
            Set
                Me.englishNameField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw result array from the asynchronous call; element 0 is the response.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As JapaneseEraInfo()
            Get
                ' Throws if the call failed or was cancelled, so Result only returns data from a
                ' successful call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),JapaneseEraInfo())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Signature that GetInfoCompleted handlers must match.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GetInfoCompletedEventHandler(ByVal sender As Object, ByVal e As GetInfoCompletedEventArgs)
    
End Namespace
