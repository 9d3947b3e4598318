Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports System.Xml.Linq

' Los tests comparten el sitio y su base de datos: se ejecutan de uno en uno.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Cliente HTTP del sitio tal como lo sirve scripts/web.sh (WEB_URL), con su propia sesión, y los textos de Messages.resx.
''' </summary>
Public Class Sitio
    Implements IDisposable

    Public Shared ReadOnly Raiz As String = BuscarRaiz()
    Public Shared ReadOnly Url As String = If(Environment.GetEnvironmentVariable("WEB_URL"), "http://127.0.0.1:8080/")
    ''' <summary>La carpeta del sitio: WEB_APP (la copia que sirve scripts/test.sh) o 002_Maraton/src.</summary>
    Public Shared ReadOnly App As String = If(Environment.GetEnvironmentVariable("WEB_APP"), Path.Combine(Raiz, "002_Maraton", "src"))
    ' Leída antes de cargar el modelo: con System.Web cargado, EF4 pone la configuración de ASP.NET, que ya no ve App.config.
    Private Shared ReadOnly Cs As String = Global.System.Configuration.ConfigurationManager.ConnectionStrings("dbConnection").ConnectionString
    Private Shared ReadOnly Textos As Dictionary(Of String, String) =
        XDocument.Load(Path.Combine(Raiz, "002_Maraton", "src", "App_GlobalResources", "Messages.resx")).Root.Elements("data").
        ToDictionary(Function(d) d.Attribute("name").Value, Function(d) d.Element("value").Value)

    Public ReadOnly Cookies As New CookieContainer
    Public ReadOnly Cliente As HttpClient

    Public Sub New()
        Cliente = New HttpClient(New HttpClientHandler With {.CookieContainer = Cookies, .AllowAutoRedirect = True}) With {.BaseAddress = New Uri(Url)}
    End Sub

    ''' <summary>El modelo de la web sobre la base de datos del sitio (App_Data/maraton.db).</summary>
    Public Shared Function Bd() As dbConnection
        Return New dbConnection(Cs.Replace("|DataDirectory|", Path.Combine(App, "App_Data") & Path.DirectorySeparatorChar))
    End Function

    Public Shared Function Texto(ByVal clave As String) As String
        Return Textos(clave)
    End Function

    ''' <summary>GET de una página; devuelve el HTML ya decodificado.</summary>
    Public Function Pagina(ByVal ruta As String) As String
        Return WebUtility.HtmlDecode(Cliente.GetStringAsync(ruta).Result)
    End Function

    ''' <summary>POST de un formulario con los campos en el orden dado; devuelve el HTML decodificado.</summary>
    Public Function Enviar(ByVal ruta As String, ParamArray campos As String()) As String
        Dim pares As New List(Of KeyValuePair(Of String, String))
        For i = 0 To campos.Length - 1 Step 2
            pares.Add(New KeyValuePair(Of String, String)(campos(i), campos(i + 1)))
        Next
        Dim respuesta = Cliente.PostAsync(ruta, New FormUrlEncodedContent(pares)).Result
        Return WebUtility.HtmlDecode(respuesta.Content.ReadAsStringAsync().Result)
    End Function

    ''' <summary>POST del formulario que sirve el GET de la página: los campos dados, en el orden del formulario.</summary>
    Public Function EnviarFormulario(ByVal ruta As String, ByVal valores As Dictionary(Of String, String)) As String
        Dim nombres = Regex.Matches(Pagina(ruta), "<(?:input|select|textarea)[^>]*\sname=""([^""]+)""").Cast(Of Match)().
            Select(Function(m) m.Groups(1).Value).Distinct().Where(Function(n) valores.ContainsKey(n))
        Return Enviar(ruta, nombres.SelectMany(Function(n) {n, valores(n)}).ToArray())
    End Function

    ''' <summary>Los campos del formulario de registro.</summary>
    Public Shared Function Registro(login As String, correo As String, pass As String, repetida As String, edad As String) As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {{"DS_NOMBRE", "Ana"}, {"DS_APELLIDO1", "Garcia"}, {"DS_APELLIDO2", "Lopez"}, {"DS_EMAIL", correo},
            {"DS_LOGIN", login}, {"DS_PASSWORD", pass}, {"DS_PASSWORD_REPETIR", repetida}, {"EN_EDAD", edad}, {"CH_SEXO", "M"}}
    End Function

    ''' <summary>Registra un usuario nuevo por la página de registro e inicia su sesión.</summary>
    Public Function Registrar(Optional ByVal login As String = Nothing, Optional ByVal pass As String = "secreta1") As String
        login = If(login, "u" & Guid.NewGuid().ToString("N").Substring(0, 10))
        EnviarFormulario("Acceso/Registro", Registro(login, login & "@club.es", pass, pass, "30"))
        Enviar("Acceso/LogOn", "DS_LOGIN", login, "DS_PASSWORD", pass)
        Return login
    End Function

    Private Shared Function BuscarRaiz() As String
        Dim dir = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until Directory.Exists(Path.Combine(dir.FullName, "002_Maraton"))
            dir = dir.Parent
        Loop
        Return dir.FullName
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Cliente.Dispose()
    End Sub
End Class
