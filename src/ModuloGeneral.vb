Imports System.Configuration
Imports MySql.Data.MySqlClient

''' <summary>
''' What every screen shares: the one connection to the game's database, the last query's reader,
''' the player and campaign loaded at start, and the column positions of SELECT * on each table or
''' view of Esquema.sql.
''' </summary>
Public Module ModuloGeneral
    Public conexion As New MySqlConnection(ConfigurationManager.ConnectionStrings("JALMETRA").ConnectionString)
    Public sql_command As String
    Public respuesta As MySqlDataReader

    Public UserKy As Integer = CInt(ConfigurationManager.AppSettings("Usuario"))
    Public UserName As String
    Public campana As Integer = CInt(ConfigurationManager.AppSettings("Campana"))

    ' The campaign's Parametros row, read by MDIPrincipal at start.
    Public tasa As Double
    Public ValJalmetra As Double
    Public Ciclomin As Integer
    Public TimerA As Integer
    Public finCampana As Date
    Public EstadoCampana As String

    ' An item handed from one screen to the next one it opens.
    Public flagCargaForm As Boolean
    Public ItemInterForms As String
    Public FlagCargaLoadPrincipal As Boolean

    Public Const Desafiosid = 0
    Public Const DesafiosDescripcion = 2
    Public Const DesafiosPregunta = 3
    Public Const DesafiosRespuesta = 4
    Public Const DesafiosJustificacion = 5
    Public Const DesafiosPuntos = 6
    Public Const DesafiosTipo = 7
    Public Const Desafios_HistorialNumIntento = 3
    Public Const RankingPuntosTotalPuntos = 2
    Public Const Transacciones_detFolioTrans = 1
    Public Const PatrimonioSaldo = 2
    Public Const PtmosIntegEstado = 6
    Public Const Prestamosid = 0
    Public Const TransablesIdTransable = 0
    Public Const TransablesNombre = 1
    Public Const TransablesUMed = 2
    Public Const TransablesCta_Produccion = 4
    Public Const StocksId = 0
    Public Const Recetas_DetxIdReceta = 0
    Public Const Recetas_DetxTransable = 1
    Public Const Recetas_DetxComponente = 2
    Public Const Recetas_DetxCantidad = 3
    Public Const Recetas_DetxNombre = 4
    Public Const Recetas_DetxUmed = 5
    Public Const SaldoInventarioTransable = 0
    Public Const SaldoInventarioUsuario = 1
    Public Const SaldoInventarioCampana = 2
    Public Const SaldoInventarioNombre = 3
    Public Const SaldoInventarioDisponible = 4
    Public Const SaldoInventarioTotalMonto = 5
    Public Const SaldoInventarioValUnit = 6

    ''' <summary>
    ''' Runs a query and leaves its rows in respuesta. The previous reader is closed first, since
    ''' the connection holds one open reader at a time.
    ''' </summary>
    Public Sub sqlquery(sql As String, ParamArray parametros() As MySqlParameter)
        respuesta = Comando(sql, parametros).ExecuteReader()
    End Sub

    Public Sub sqlnoquery(sql As String, ParamArray parametros() As MySqlParameter)
        Comando(sql, parametros).ExecuteNonQuery()
    End Sub

    Private Function Comando(sql As String, parametros() As MySqlParameter) As MySqlCommand
        If respuesta IsNot Nothing AndAlso Not respuesta.IsClosed Then respuesta.Close()
        If conexion.State <> ConnectionState.Open Then conexion.Open()
        Dim cmd As New MySqlCommand(sql, conexion)
        cmd.Parameters.AddRange(parametros)
        Return cmd
    End Function

    ''' <summary>
    ''' An amount with two decimals and thousands separators: 366.666 shows 366.67.
    ''' </summary>
    Public Function formatear(valor As Double) As String
        Return Format(valor, "#,##0.00")
    End Function
End Module
