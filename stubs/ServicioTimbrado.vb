' Sustituto (stand-in) del servicio web externo de timbrado, que aquí no se puede tener.
' Escucha con HttpListener en la dirección del endpoint de App.config y contesta la llamada
' SOAP 1.1 obtenerTimbrado haciendo el trabajo con lo que recibe; el inicio de sesión del
' servicio real no se reconstruye: acepta cualquier usuario y contraseña no vacíos.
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

    ' Los UUID que este servicio ha timbrado.
    Private ReadOnly timbrados As New HashSet(Of String)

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

    Private Function Responder(operacion As XElement) As XElement
        Dim errores As New List(Of String)
        Dim resultado As New XElement("respuesta")
        If String.IsNullOrEmpty(CStr(operacion.Element(servicio + "usuario"))) OrElse String.IsNullOrEmpty(CStr(operacion.Element(servicio + "password"))) Then
            errores.Add("Usuario o contraseña vacíos.")
        End If
        Dim comprobante As XElement = Nothing
        Try
            comprobante = XElement.Parse(CStr(operacion.Element(servicio + "cfdi")))
            If comprobante.Name.LocalName <> "Comprobante" Then
                errores.Add("El elemento raíz no es un Comprobante.")
            End If
        Catch ex As Xml.XmlException
            errores.Add("El CFDI no es un XML bien formado: " & ex.Message)
        End Try

        If errores.Count > 0 Then
            resultado.Add(New XAttribute("esValido", "false"), New XElement("errores", errores.Select(Function(e) New XElement("error", e))))
            Return resultado
        End If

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
        timbrados.Add(uuid)
        resultado.Add(New XAttribute("esValido", "true"), comprobante)
        Return resultado
    End Function
End Module
