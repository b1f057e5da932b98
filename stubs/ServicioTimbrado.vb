' Sustituto (stand-in) del servicio web externo de timbrado, que aquí no se puede tener.
' Escucha con HttpListener en la dirección del endpoint de App.config y contesta las llamadas
' SOAP 1.1 obtenerTimbrado y cancelarTimbrado haciendo el trabajo con lo que recibe; el inicio de
' sesión del servicio real no se reconstruye: acepta cualquier usuario y contraseña no vacíos.
Imports System.Configuration
Imports System.IO
Imports System.Net
Imports System.ServiceModel.Configuration
Imports System.Text
Imports System.Threading

Public Module ServicioTimbrado

    Private ReadOnly soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Private ReadOnly servicio As XNamespace = "http://tempuri.org/"
    Private ReadOnly tfd As XNamespace = "http://www.sat.gob.mx/TimbreFiscalDigital"

    ' Los UUID que este servicio ha timbrado, y si ya se cancelaron.
    Private ReadOnly timbrados As New Dictionary(Of String, Boolean)

    Public Sub Main()
        Iniciar()
        Console.WriteLine("Servicio de timbrado sustituto en {0}", Direccion())
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ' Empieza a atender en segundo plano la dirección del cliente configurado.
    Public Sub Iniciar()
        Dim escucha As New HttpListener()
        escucha.Prefixes.Add(New Uri(Direccion()).GetLeftPart(UriPartial.Authority) & "/")
        escucha.Start()
        Dim hilo As New Thread(Sub() Atender(escucha)) With {.IsBackground = True}
        hilo.Start()
    End Sub

    Private Function Direccion() As String
        Dim cliente As ClientSection = CType(ConfigurationManager.GetSection("system.serviceModel/client"), ClientSection)
        Return cliente.Endpoints(0).Address.ToString()
    End Function

    Private Sub Atender(escucha As HttpListener)
        Do
            Dim contexto As HttpListenerContext = escucha.GetContext()
            Dim peticion As XDocument
            Using lector As New StreamReader(contexto.Request.InputStream)
                peticion = XDocument.Parse(lector.ReadToEnd())
            End Using
            Dim operacion As XElement = peticion.Root.Element(soap + "Body").Elements().First()
            Dim nombre As String = operacion.Name.LocalName
            Dim sobre As New XElement(soap + "Envelope", New XElement(soap + "Body",
                New XElement(servicio + (nombre & "Response"), New XElement(servicio + (nombre & "Result"), Responder(operacion)))))
            Dim datos As Byte() = Encoding.UTF8.GetBytes(sobre.ToString(SaveOptions.DisableFormatting))
            contexto.Response.ContentType = "text/xml; charset=utf-8"
            contexto.Response.OutputStream.Write(datos, 0, datos.Length)
            contexto.Response.Close()
        Loop
    End Sub

    ' Valida la cuenta y el XML recibido; si no hay errores, timbra el CFDI o cancela los UUID.
    Private Function Responder(operacion As XElement) As XElement
        Dim errores As New List(Of String)
        If String.IsNullOrEmpty(CStr(operacion.Element(servicio + "usuario"))) OrElse String.IsNullOrEmpty(CStr(operacion.Element(servicio + "password"))) Then
            errores.Add("Usuario o contraseña vacíos.")
        End If
        Dim esCancelacion As Boolean = operacion.Name.LocalName = "cancelarTimbrado"
        Dim documento As XElement = Nothing
        Try
            documento = XElement.Parse(CStr(operacion.Element(servicio + If(esCancelacion, "solicitud", "cfdi"))))
        Catch ex As Xml.XmlException
            errores.Add("El XML recibido no está bien formado: " & ex.Message)
        End Try
        Dim folios As New List(Of XElement)
        If documento IsNot Nothing AndAlso esCancelacion Then
            folios.AddRange(documento.Descendants().Where(Function(d) d.Name.LocalName = "UUID"))
            If folios.Count = 0 Then
                errores.Add("La solicitud no indica ningún UUID.")
            End If
        ElseIf documento IsNot Nothing AndAlso documento.Name.LocalName <> "Comprobante" Then
            errores.Add("El elemento raíz no es un Comprobante.")
        End If

        If errores.Count > 0 Then
            Return New XElement("respuesta", New XAttribute("esValido", "false"), New XElement("errores", errores.Select(Function(e) New XElement("error", e))))
        End If
        Dim respuesta As New XElement("respuesta", New XAttribute("esValido", "true"))
        If esCancelacion Then
            respuesta.Add(Cancelar(folios))
        Else
            respuesta.Add(Timbrar(documento))
        End If
        Return respuesta
    End Function

    ' Agrega al Complemento del comprobante un TimbreFiscalDigital con un UUID nuevo.
    Private Function Timbrar(comprobante As XElement) As XElement
        Dim complemento As XElement = comprobante.Element(comprobante.Name.Namespace + "Complemento")
        If complemento Is Nothing Then
            complemento = New XElement(comprobante.Name.Namespace + "Complemento")
            comprobante.Add(complemento)
        End If
        Dim uuid As String = Guid.NewGuid().ToString().ToUpperInvariant()
        complemento.Add(New XElement(tfd + "TimbreFiscalDigital",
            New XAttribute(XNamespace.Xmlns + "tfd", tfd.NamespaceName),
            New XAttribute("UUID", uuid),
            New XAttribute("FechaTimbrado", DateTime.Now.ToString("s")),
            New XAttribute("SelloCFD", If(CStr(comprobante.Attribute("Sello")), ""))))
        timbrados.Add(uuid, False)
        Return comprobante
    End Function

    ' Estatus de cada UUID: 201 cancelado ahora, 202 cancelado antes, 205 no timbrado aquí.
    Private Function Cancelar(folios As List(Of XElement)) As List(Of XElement)
        Dim resultado As New List(Of XElement)
        For Each folio As XElement In folios
            Dim uuid As String = folio.Value.Trim().ToUpperInvariant()
            Dim estatus As String = "205"
            If timbrados.ContainsKey(uuid) Then
                estatus = If(timbrados(uuid), "202", "201")
                timbrados(uuid) = True
            End If
            resultado.Add(New XElement("Folio", New XAttribute("UUID", uuid), New XAttribute("EstatusUUID", estatus)))
        Next
        Return resultado
    End Function
End Module
