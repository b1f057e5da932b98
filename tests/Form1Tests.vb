Imports System.IO
Imports Xunit

' Las pruebas pulsan los botones de Form1 como el usuario, con el sustituto del servicio
' de timbrado de stubs/ atendiendo en la dirección de App.config.
Public Class Form1Tests

    ''' <summary>
    ''' The shared constructor runs once, before the first test uses this class. ServicioTimbrado
    ''' therefore listens on the App.config address before any form sends a request.
    ''' </summary>
    Shared Sub New()
        ServicioTimbrado.Iniciar()
    End Sub

    ''' <summary>
    ''' Find searches every nested control by Name. Single throws if no control or several controls
    ''' match, so a renamed or duplicated control fails the test here.
    ''' </summary>
    Private Shared Function Buscar(Of T As Control)(forma As Form, nombre As String) As T
        Return CType(forma.Controls.Find(nombre, True).Single(), T)
    End Function

    ' Pulsa el botón "..." y elige la ruta en el diálogo de Mono, que es un formulario abierto.
    Private Shared Sub Cargar(forma As Form1, boton As String, ruta As String)
        ' Ticks arrive through the message loop on the UI thread. They can therefore still run
        ' while the dialog opened by the click below is showing.
        Dim temporizador As New Timer() With {.Interval = 100}
        AddHandler temporizador.Tick,
            Sub()
                ' El diálogo entra en OpenForms antes de verse; hasta entonces su botón no se puede pulsar.
                Dim dialogo As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f IsNot forma)
                ' Any open form other than forma is taken to be the dialog, so no other form may
                ' be open while Cargar runs.
                If dialogo Is Nothing Then Return
                Dim abrir As Button = dialogo.Controls.OfType(Of Button)().Single(Function(b) b.Text = "Open")
                ' This tick returns and waits for the next one until the button can be selected,
                ' because PerformClick does nothing on a button that cannot be selected.
                If Not abrir.CanSelect Then Return
                ' The timer is stopped before acting, so a later tick cannot touch the same dialog
                ' again or treat some other form as the dialog.
                temporizador.Stop()
                ' The path is typed into the editable file-name combo box, which is the only one
                ' with DropDown style.
                dialogo.Controls.OfType(Of ComboBox)().Single(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = ruta
                abrir.PerformClick()
            End Sub
        ' Si la carpeta que recuerda el diálogo de Mono ya no existe, abre el Escritorio, que debe existir.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
        ' The timer must already be running when the click opens the dialog, because nothing after
        ' the click in this method acts on the dialog.
        temporizador.Start()
        Buscar(Of Button)(forma, boton).PerformClick()
    End Sub

    ''' <summary>
    ''' The file name comes from a new Guid, so tests never share or overwrite a file. The files are
    ''' left in the temp folder.
    ''' </summary>
    Private Shared Function Archivo(contenido As String) As String
        Dim ruta As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".xml")
        File.WriteAllText(ruta, contenido)
        Return ruta
    End Function

    ''' <summary>
    ''' ServicioTimbrado only checks that the root's local name is Comprobante. It copies Sello
    ''' "abc123" into SelloCFD.
    ''' </summary>
    Private Const CFDI As String = "<cfdi:Comprobante xmlns:cfdi=""http://www.sat.gob.mx/cfd/3"" Sello=""abc123"" Total=""116.00"" />"

    ' El botón "..." de cada pestaña carga el archivo elegido y muestra su ruta y su contenido.
    <Theory>
    <InlineData(0, "uxCargarSolicitudButton", "uxRutaArchivoSolicitudTextBox", "uxContenidoSolicitudTextBox", CFDI)>
    <InlineData(1, "uxCargarCancelacionButton", "uxRutaCancelacionTextBox", "uxContenidoCancelacionTextBox", "<Cancelacion><Folios><UUID>00000000-0000-0000-0000-000000000000</UUID></Folios></Cancelacion>")>
    Public Sub CargarMuestraRutaYContenido(pestana As Integer, boton As String, rutaTextBox As String, contenidoTextBox As String, contenido As String)
        Dim ruta As String = Archivo(contenido)
        Using forma As New Form1()
            forma.Show()
            ' The tab is selected first so that its "..." button is visible. PerformClick ignores
            ' buttons that cannot be selected.
            Buscar(Of TabControl)(forma, "uxOperacionesTabControl").SelectedIndex = pestana
            Cargar(forma, boton, ruta)
            Assert.Equal(ruta, Buscar(Of TextBox)(forma, rutaTextBox).Text)
            Assert.Equal(contenido, Buscar(Of TextBox)(forma, contenidoTextBox).Text)
        End Using
    End Sub

    <Fact>
    Public Sub EnviarSolicitudMuestraElComprobanteTimbrado()
        Using forma As New Form1()
            forma.Show()
            Cargar(forma, "uxCargarSolicitudButton", Archivo(CFDI))
            Buscar(Of Button)(forma, "uxEnviarSolicitudButton").PerformClick()
            Dim comprobante As XElement = XElement.Parse(Buscar(Of TextBox)(forma, "uxRespuestaSolicitudTextBox").Text)
            ' Timbrar returns the received comprobante with the timbre added, so the root keeps
            ' the cfd/3 namespace.
            Assert.Equal(XNamespace.Get("http://www.sat.gob.mx/cfd/3") + "Comprobante", comprobante.Name)
            Dim timbre As XElement = comprobante.Descendants(XNamespace.Get("http://www.sat.gob.mx/TimbreFiscalDigital") + "TimbreFiscalDigital").Single()
            ' Timbrar builds the UUID from Guid.NewGuid, upper-cased, so it parses as a Guid.
            Assert.True(Guid.TryParse(timbre.Attribute("UUID").Value, Nothing))
        End Using
    End Sub

    <Fact>
    Public Sub EnviarCancelacionDeUnCFDITimbradoLoCancela()
        Using forma As New Form1()
            forma.Show()
            Cargar(forma, "uxCargarSolicitudButton", Archivo(CFDI))
            Buscar(Of Button)(forma, "uxEnviarSolicitudButton").PerformClick()
            ' In this CFDI only the TimbreFiscalDigital carries a UUID attribute, so Single holds.
            Dim uuid As String = XElement.Parse(Buscar(Of TextBox)(forma, "uxRespuestaSolicitudTextBox").Text).Descendants().Attributes("UUID").Single().Value

            Buscar(Of TabControl)(forma, "uxOperacionesTabControl").SelectedIndex = 1
            Cargar(forma, "uxCargarCancelacionButton", Archivo("<Cancelacion><Folios><UUID>" & uuid & "</UUID></Folios></Cancelacion>"))
            Buscar(Of Button)(forma, "uxEnviarCancelacionButton").PerformClick()
            ' The UUID was just issued and is not yet cancelled, so Cancelar answers 201. A second
            ' cancel would give 202, and an unknown UUID gives 205.
            Dim folio As XElement = XElement.Parse(Buscar(Of TextBox)(forma, "uxRespuestaCancelacionTextBox").Text).Element("Folio")
            ' Cancelar upper-cases the UUID it receives. The issued UUID is already upper-case, so
            ' the two compare equal.
            Assert.Equal(uuid, folio.Attribute("UUID").Value)
            Assert.Equal("201", folio.Attribute("EstatusUUID").Value)
        End Using
    End Sub

    <Fact>
    Public Sub EnviarSinArchivoMuestraLosErrores()
        Using forma As New Form1()
            forma.Show()
            Buscar(Of Button)(forma, "uxEnviarSolicitudButton").PerformClick()
            ' Responder answers esValido="false" with an errores list when the credentials are
            ' empty, the XML does not parse, or the root is not a Comprobante. The test only
            ' requires at least one error.
            Dim respuesta As XElement = XElement.Parse(Buscar(Of TextBox)(forma, "uxRespuestaSolicitudTextBox").Text)
            Assert.Equal("false", respuesta.Attribute("esValido").Value)
            Assert.NotEmpty(respuesta.Element("errores").Elements())
        End Using
    End Sub
End Class
