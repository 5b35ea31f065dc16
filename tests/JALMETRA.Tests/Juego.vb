Imports System.Collections.Concurrent
Imports System.Configuration
Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports JALMETRA
Imports MySql.Data.MySqlClient

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: one thread where the program's windows live and every test runs, the
''' test database made anew from the project's schema and starting data, the program started and
''' closed through its main window, and the answers to its MsgBox dialogs.
''' </summary>
Friend Module Juego
    Private ReadOnly trabajos As New BlockingCollection(Of Action)()
    Private ReadOnly hilo As Thread = IniciarHilo()
    Private falla As ExceptionDispatchInfo

    Private Function IniciarHilo() As Thread
        Dim t As New Thread(Sub()
                                ' An exception in an event handler goes here, not to the caller.
                                AddHandler Application.ThreadException, Sub(s, e) falla = ExceptionDispatchInfo.Capture(e.Exception)
                                For Each trabajo In trabajos.GetConsumingEnumerable()
                                    trabajo()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' Runs a test's steps on the windows' thread and rethrows what failed there. Given a culture
    ''' (es-CL writes decimals with a comma), the steps run as on a machine set to it.
    ''' </summary>
    Public Sub EnPantalla(pasos As Action, Optional cultura As String = Nothing)
        falla = Nothing
        Using listo As New ManualResetEventSlim()
            trabajos.Add(Sub()
                             Dim anterior = Thread.CurrentThread.CurrentCulture
                             Try
                                 If cultura IsNot Nothing Then Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(cultura)
                                 pasos()
                             Catch ex As Exception
                                 falla = ExceptionDispatchInfo.Capture(ex)
                             Finally
                                 Thread.CurrentThread.CurrentCulture = anterior
                                 listo.Set()
                             End Try
                         End Sub)
            listo.Wait()
        End Using
        If falla IsNot Nothing Then falla.Throw()
    End Sub

    ''' <summary>
    ''' The program's default form instances, as its own code reaches them.
    ''' </summary>
    Public ReadOnly Property Formas As Global.JALMETRA.My.MyProject.MyForms
        Get
            Return Global.JALMETRA.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Makes the test database anew from Esquema.sql and Datos.sql, then starts the program as its
    ''' start does: the main window, which loads the player and the campaign and shows the menu.
    ''' </summary>
    Public Sub Iniciar()
        Dim datos As New MySqlConnectionStringBuilder(ConfigurationManager.ConnectionStrings("JALMETRA").ConnectionString)
        Dim nombre = datos.Database
        datos.Database = ""
        Using cn As New MySqlConnection(datos.ConnectionString)
            cn.Open()
            Call New MySqlCommand("DROP DATABASE IF EXISTS `" & nombre & "`; CREATE DATABASE `" & nombre & "` CHARACTER SET utf8mb4; USE `" & nombre & "`;", cn).ExecuteNonQuery()
            For Each archivo In {"Esquema.sql", "Datos.sql"}
                Call New MySqlScript(cn, File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, archivo))).Execute()
            Next
        End Using
        conexion.Close()
        ' The screens load their images from Img beside the executable, which here is the test host.
        If Not Directory.Exists(Path.Combine(Application.StartupPath, "Img")) Then
            For Each imagen In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Img"), "*.png", SearchOption.AllDirectories)
                Dim destino = Application.StartupPath & imagen.Substring(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c).Length)
                Directory.CreateDirectory(Path.GetDirectoryName(destino))
                File.Copy(imagen, destino)
            Next
        End If
        Formas.MDIPrincipal.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Disposes every window of the program, so that the next start makes new ones.
    ''' </summary>
    Public Sub Cerrar()
        Formas.MDIPrincipal = Nothing
        Formas.Principal = Nothing
        Formas.Desafios = Nothing
        Formas.Préstamos = Nothing
        Formas.Producir = Nothing
        Formas.Proceso = Nothing
    End Sub

    ''' <summary>
    ''' The value of a query on the test database, read back apart from the program.
    ''' </summary>
    Public Function Valor(sql As String) As Object
        Using cn As New MySqlConnection(ConfigurationManager.ConnectionStrings("JALMETRA").ConnectionString)
            cn.Open()
            Return New MySqlCommand(sql, cn).ExecuteScalar()
        End Using
    End Function

    Public Sub Ejecutar(sql As String)
        Valor(sql)
    End Sub

    ''' <summary>
    ''' Runs accion, answering each question (Yes/No) MsgBox it opens with the next of botones and
    ''' each message with OK. Gives back the texts of all the dialogs, in order.
    ''' </summary>
    Public Function Dialogos(accion As Action, ParamArray botones() As String) As List(Of String)
        Dim textos As New List(Of String)
        Dim respondidos As New HashSet(Of Form)
        Dim preguntas = 0
        Dim reloj As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler reloj.Tick,
            Sub()
                For Each dialogo In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible AndAlso Not respondidos.Contains(f)).ToArray()
                    ' A new dialog may show before its buttons are in place: it is answered at a later tick.
                    Dim opciones = dialogo.Controls.OfType(Of Button)().ToList()
                    Dim control = opciones.FirstOrDefault(Function(b) b.Text = "OK")
                    If control Is Nothing AndAlso preguntas < botones.Length Then
                        control = opciones.FirstOrDefault(Function(b) b.Text = botones(preguntas))
                        If control IsNot Nothing Then preguntas += 1
                    End If
                    If control IsNot Nothing Then
                        respondidos.Add(dialogo)
                        textos.Add(CStr(dialogo.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialogo)))
                        control.PerformClick()
                    End If
                Next
            End Sub
        reloj.Start()
        Try
            accion()
        Finally
            reloj.Dispose()
        End Try
        Return textos
    End Function
End Module

''' <summary>
''' Each test starts the program anew on a fresh database and closes it at the end.
''' </summary>
Public MustInherit Class PruebaJuego
    Implements IDisposable

    Protected Sub New()
        EnPantalla(AddressOf Iniciar)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        EnPantalla(AddressOf Cerrar)
    End Sub
End Class
