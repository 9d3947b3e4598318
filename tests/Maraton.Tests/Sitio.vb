Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Xml.Linq

' Los tests comparten el AppDomain (|DataDirectory|) y el sitio: se ejecutan de uno en uno.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Cliente HTTP del sitio tal como lo sirve scripts/web.sh (WEB_URL), con su propia sesión, y los textos de Messages.resx.
''' </summary>
Public Class Sitio
    Implements IDisposable

    Public Shared ReadOnly Raiz As String = BuscarRaiz()
    Public Shared ReadOnly Url As String = If(Environment.GetEnvironmentVariable("WEB_URL"), "http://127.0.0.1:8080/")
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
        Return New dbConnection(DatabaseTests.Cs.Replace("|DataDirectory|maraton-test.db", Path.Combine(Raiz, "002_Maraton", "src", "App_Data", "maraton.db")))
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

    ''' <summary>Registra un usuario nuevo por la página de registro e inicia su sesión.</summary>
    Public Function Registrar(Optional ByVal login As String = Nothing, Optional ByVal pass As String = "secreta1") As String
        login = If(login, "u" & Guid.NewGuid().ToString("N").Substring(0, 10))
        Enviar("Acceso/Registro", "DS_NOMBRE", "Ana", "DS_APELLIDO1", "Garcia", "DS_APELLIDO2", "Lopez", "DS_EMAIL", login & "@club.es",
               "DS_LOGIN", login, "DS_PASSWORD", pass, "DS_PASSWORD_REPETIR", pass, "EN_EDAD", "30", "CH_SEXO", "M")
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
