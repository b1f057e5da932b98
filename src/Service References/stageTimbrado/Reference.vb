'Cliente del servicio web de timbrado (SOAP 1.1). La dirección del servicio está en App.config.
Namespace stageTimbrado

    <System.ServiceModel.ServiceContractAttribute([Namespace]:="http://tempuri.org/", ConfigurationName:="stageTimbrado.wsTimbradoSoap")> _
    Public Interface wsTimbradoSoap

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/obtenerTimbrado", ReplyAction:="*"), _
         System.ServiceModel.XmlSerializerFormatAttribute()> _
        Function obtenerTimbrado(ByVal cfdi As String, ByVal usuario As String, ByVal password As String) As System.Xml.Linq.XElement

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/cancelarTimbrado", ReplyAction:="*"), _
         System.ServiceModel.XmlSerializerFormatAttribute()> _
        Function cancelarTimbrado(ByVal solicitud As String, ByVal usuario As String, ByVal password As String) As System.Xml.Linq.XElement
    End Interface

    Partial Public Class wsTimbradoSoapClient
        Inherits System.ServiceModel.ClientBase(Of stageTimbrado.wsTimbradoSoap)
        Implements stageTimbrado.wsTimbradoSoap

        ''' <summary>
        ''' The parameterless base constructor takes its binding and address from the App.config
        ''' endpoint whose contract is stageTimbrado.wsTimbradoSoap, the ConfigurationName given on
        ''' the interface.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        Public Function obtenerTimbrado(ByVal cfdi As String, ByVal usuario As String, ByVal password As String) As System.Xml.Linq.XElement Implements stageTimbrado.wsTimbradoSoap.obtenerTimbrado
            ' The channel call blocks until the service answers. It runs through
            ' SinContextoDeSincronizacion, so no posted continuation can wait on a UI thread that
            ' is blocked here.
            Return SinContextoDeSincronizacion(Function() MyBase.Channel.obtenerTimbrado(cfdi, usuario, password))
        End Function

        Public Function cancelarTimbrado(ByVal solicitud As String, ByVal usuario As String, ByVal password As String) As System.Xml.Linq.XElement Implements stageTimbrado.wsTimbradoSoap.cancelarTimbrado
            Return SinContextoDeSincronizacion(Function() MyBase.Channel.cancelarTimbrado(solicitud, usuario, password))
        End Function

        ' En Mono, el canal HTTP a veces continúa la petición en el contexto de sincronización del hilo
        ' que llama; si es el de la ventana, que está esperando la respuesta, la llamada se bloquea.
        Private Shared Function SinContextoDeSincronizacion(llamada As System.Func(Of System.Xml.Linq.XElement)) As System.Xml.Linq.XElement
            ' The caller's context, for example the one on the window's thread, is kept so it can
            ' be put back however the call ends.
            Dim contexto As System.Threading.SynchronizationContext = System.Threading.SynchronizationContext.Current
            ' SetSynchronizationContext changes only the current thread, so clearing it here
            ' affects no other thread.
            System.Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
            Try
                ' Faults and timeouts from the channel reach the caller unchanged. The Finally
                ' block still runs first.
                Return llamada()
            Finally
                ' The restore is in Finally so that later code on this thread, such as form event
                ' handlers, runs with the same context it had before the call, even when the call
                ' throws.
                System.Threading.SynchronizationContext.SetSynchronizationContext(contexto)
            End Try
        End Function
    End Class
End Namespace
