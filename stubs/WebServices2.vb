' Stands in for Microsoft.Web.Services2 (WSE 2.0) WebServicesClientProtocol, the base of the WASPLOADERSRV proxy; written here from the callers in src. A plain stand-in: a SOAP client without the WSE extensions.
Namespace Global.Microsoft.Web.Services2

    Public Class WebServicesClientProtocol
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    End Class

End Namespace
