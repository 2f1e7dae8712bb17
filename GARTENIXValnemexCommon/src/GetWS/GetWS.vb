' Keeps one shared base URL, set by SetWebServiceURL, and builds WSSetting SOAP proxies whose URL
' is that base with "WSSetting.asmx" appended directly, so the base must end with a separator;
' each proxy accepts compressed responses.
Imports GARTENIX.Valnemex.Common.WSSetting
Imports System.Web.Services.Protocols

Namespace GetWS
Public Module GetWS
    Private _WebServiceURL As String
    Public Sub SetWebServiceURL(ByVal url As String)
        _WebServiceURL = url
    End Sub
    Public Function GetWSECMenu() As WSSetting.WSSetting
        Dim objECMenu As WSSetting.WSSetting = New WSSetting.WSSetting
        objECMenu.Url = _WebServiceURL & "WSSetting.asmx"
        Call SetProperties(objECMenu)

        Return objECMenu
    End Function


    Private Sub SetProperties(ByVal sv As SoapHttpClientProtocol)
        sv.EnableDecompression = True
    End Sub

End Module
End Namespace
