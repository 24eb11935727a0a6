' Holds the shared database state and the startup sequence. Main picks a local Access file or a
' MySQL server, opens the single module-wide connection Cn, and then loads the current period
' number and the article prefix list that other code reads. GetValoresConexion must run before
' either connect function because it sets ModoConexion and the optional host. VerificarDriverMySQL
' must run before ConectarMySQL because it sets VersionMySQL, which chooses the ODBC driver name.
' Many query helpers read ModoConexion to choose Jet or MySQL syntax, so the mode should not
' change while Cn is open.
Imports ADODB
Imports System.IO
Imports System.Text
Imports System.Collections.Generic
Imports System.Threading

Module ModAdo

Public Server As String
Public Base As String
Public Password As String
''' <summary>
''' Set in Main from GetNumPerActual, so it is 0 when no open period row exists. Prize-request
''' validation uses it as the default period.
''' </summary>
Public NumPerActual As Long
''' <summary>
''' 1 means Access and any other value means MySQL. GetValoresConexion never leaves it at 0.
''' </summary>
Public ModoConexion As Integer

Public Const MascaraFecha As String = "%d/%m/%Y"
Public Const MascaraFechaHora As String = "%d/%m/%Y %H:%i:%s"

''' <summary>
''' Opened by ConectarAccess or ConectarMySQL and used by most helpers here, and by the business
''' classes, without being passed in.
''' </summary>
Public Cn As New Connection
Public Accion As String
Public Detalle As String


Public Cancelado As Boolean = True

Public CliActual As New Cliente
''' <summary>
''' Declared with upper bound 13, so indices 0 to 13 exist. CargarMeses fills only 1 to 12, so a
''' month number can be used directly as the index.
''' </summary>
Public Meses(13) As String


''' <summary>
''' CargarPrefijos appends to this list without clearing it, so a second call would add every prefix
''' again.
''' </summary>
Public Prefijos As New List(Of Prefijo)
Public BloquearCarga As Boolean
Public ValoresCodigos As New List(Of String)
Public ValoresCodigosU50 As New List(Of String)

Public VersionMySQL As String = ""

''' <summary>
''' Builds one entry per distinct pair of article type and prefix, where the prefix length depends
''' on the type. Type 6 uses 3 characters, type 20 uses 1, and every other type uses 2. For example,
''' an Art_id of ABC123 gives ABC under type 6, A under type 20 and AB otherwise. If a query error
''' occurs, a message box is shown and the list keeps the rows added before the failure.
''' </summary>
Public Sub CargarPrefijos()

    Dim MSQL As String = ""
    Dim Rs As New ADODB.Recordset

    Dim Mpre As Prefijo = Nothing

    Try
        MSQL = "Select Distinct Tp_id,Mid(Art_id,1,3) as Prefijo From articulo Where Tp_id = 6 "
        MSQL &= vbNewLine
        MSQL &= " UNION "
        MSQL &= vbNewLine
        MSQL &= "Select Distinct Tp_id,Mid(Art_id,1,1) as Prefijo From articulo Where Tp_id = 20 "
        MSQL &= vbNewLine
        MSQL &= " UNION "
        MSQL &= vbNewLine
        MSQL &= "Select Distinct Tp_id,Mid(Art_id,1,2) as Prefijo From articulo Where Not Tp_id In (6,20) "
        MSQL &= vbNewLine
        ' Sorts by type and then by prefix, so entries arrive grouped by type.
        MSQL &= " Order By 1,2 "

        Rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Rs.Open(MSQL, Cn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        Do While Rs.EOF = False
            Mpre = New Prefijo(Rs.Fields(0).Value, Rs.Fields(1).Value)
            Prefijos.Add(Mpre)
            Rs.MoveNext()
        Loop

        Rs.Close()

    Catch ex As Exception
        MsgBox(ex.Message, MsgBoxStyle.Information, "Cargar Prefijos")
    End Try

End Sub

Public Sub CargarMeses()
    Meses(1) = "ENERO"
    Meses(2) = "FEBRERO"
    Meses(3) = "MARZO"
    Meses(4) = "ABRIL"
    Meses(5) = "MAYO"
    Meses(6) = "JUNIO"
    Meses(7) = "JULIO"
    Meses(8) = "AGOSTO"
    Meses(9) = "SETIEMBRE"
    Meses(10) = "OCTUBRE"
    Meses(11) = "NOVIEMBRE"
    Meses(12) = "DICIEMBRE"

End Sub

''' <summary>
''' Reads Cfg\Conexion.txt beside the executable. The first line is the mode and an optional second
''' line is the host, which goes into IP. If the file is missing, the method selects Access and
''' succeeds. MsgRet is written only on failure.
''' </summary>
Public Function GetValoresConexion(ByRef MsgRet As String, Optional ByRef IP As String = "") As Boolean

    Dim Path_Conexion As String = ""
    Dim Texto As String = ""

    Try
        'Obtener los valores para conectar
        Path_Conexion = Application.StartupPath & "\Cfg\Conexion.txt"

        If File.Exists(Path_Conexion) = False Then
            ModoConexion = 1
            Return True
        End If

        Dim objReader As New System.IO.StreamReader(Path_Conexion, System.Text.Encoding.Default, True)
        Texto = objReader.ReadLine
        ' Val turns text that is not numeric into 0, which the next line maps to Access. For
        ' example, a first line of 2 selects MySQL and a first line of abc selects Access.
        ModoConexion = CInt(Val(Texto))

        If ModoConexion = 0 Then ModoConexion = 1

        If objReader.EndOfStream = False Then
            IP = objReader.ReadLine
        End If
        objReader.Close()

        Return True

    Catch ex As Exception
        MsgRet = ex.Message
        Return False
    End Try


End Function

''' <summary>
''' Opens the Pedidos.mdb file next to the executable through the Jet 4.0 OLE DB provider. The local
''' Password shadows the module field, which stays untouched.
''' </summary>
Public Function ConectarAccess(ByRef MsgRet As String) As Boolean

    Dim MConect As String = ""
    Dim Password As String = ""
    Dim PathDB As String = Application.StartupPath & "\Pedidos.mdb"

    Try
        Password = "<ACCESS_DB_PASSWORD>"
        MConect = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;"
        MConect &= "Data Source=" & PathDB
        MConect &= ";Jet OLEDB:Database Password=" & Password

        Cn.ConnectionString = MConect
        Cn.Open()

        Return True

    Catch ex As Exception
        MsgRet = ex.Message & vbNewLine & "(Conexión a base de datos Access)"
        Return False
    End Try


End Function
''' <summary>
''' Errors are swallowed so the method can be called whether or not the connection is currently
''' open.
''' </summary>
Public Sub CerrarBase(ByVal Mcn As ADODB.Connection)

    Try
        Mcn.Close()
    Catch ex As Exception

    End Try

End Sub
''' <summary>
''' Closes Cn first so the shared object can be reopened with a new connection string. It then
''' builds an ODBC string for port 3306 and database ped_demo, with a 20-second connection timeout.
''' </summary>
Public Function ConectarMySQL(ByRef MsgRet As String, Optional ByVal IP As String = "") As Boolean

    Dim MConect As String = ""
    Dim Password As String = ""
    Dim DSN As String = ""

    Try

        CerrarBase(Cn)

        ' An empty host, including the case where Conexion.txt had no second line, falls back to
        ' the built-in default.
        If IP = "" Then
            IP = "203.0.113.10"
        End If

        Password = "<MYSQL_PASSWORD>"

        ' The driver name must match the one VerificarDriverMySQL found. Any VersionMySQL other
        ' than "5.2", including the initial empty string, selects the 5.1 name.
        If VersionMySQL = "5.2" Then
            MConect = "Driver={MySQL ODBC 5.2 ANSI Driver}"
        Else
            MConect = "Driver={MySQL ODBC 5.1 Driver}"
        End If

        MConect &= ";Server=" & IP

        MConect &= ";Port=3306;Option=4"
        MConect &= ";Stmt="
        MConect &= ";Database=" & "ped_demo"
        MConect &= ";Uid=root"
        MConect &= ";Pwd=" & Password

        Cn.ConnectionTimeout = 20
        Cn.ConnectionString = MConect
        Cn.Open()

        Return True

    Catch ex As Exception
        MsgRet = ex.Message & vbNewLine & "(Conexión a base de datos MySQL)"
        Return False
    End Try


End Function

''' <summary>
''' If the bundled MSI file exists, the user is asked first, and answering No ends the whole
''' application. Answering Yes launches the installer and blocks, checking once a second until the
''' installer exits. A return of True only means the installer ran to its end, so Main calls
''' VerificarDriverMySQL again afterwards.
''' </summary>
Public Function InstalarDriver() As Boolean
    Dim PathMSI As String = ""
    Dim Proceso As New Process
    Dim MsgEx As String = ""

    Try
        PathMSI = Application.StartupPath & "\ODBC\mysql-connector-odbc-5.2.6-win32.msi"

        If Dir(PathMSI) <> "" Then

            MsgEx = "Aún no se encuentra instalado el módulo para trabajar datos on-line, puede que esta sea "
            MsgEx &= vbNewLine
            MsgEx &= "la primer ejecución del sistema o que hayan fallado instalaciones anteriores."
            MsgEx &= vbNewLine
            MsgEx &= vbNewLine
            MsgEx &= "¿Procede a instalar el componente?"
            If MsgBox(MsgEx, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "COMPONENTE DATOS ON-LINE") = MsgBoxResult.No Then
                End
            End If

            Proceso.StartInfo.FileName = PathMSI
            ' Shell execution lets Windows open the .msi file through its associated installer
            ' rather than as a program.
            Proceso.StartInfo.UseShellExecute = True
            Proceso.Start()
            While Proceso.HasExited = False
                Thread.Sleep(1000)
            End While
        Else
            MsgBox("No se encuentra el driver necesario para trabajar on line", MsgBoxStyle.Information, "Instalar ODBC")
            Return False
        End If

        Return True

    Catch ex As Exception
        MsgBox(ex.Message, MsgBoxStyle.Information, "Instalar ODBC")
        Return False
    End Try


End Function

''' <summary>
''' Looks for each driver's registration under ODBCINST.INI, checking 5.1 first, so 5.1 wins when
''' both drivers are present. Registry.GetValue returns Nothing for a missing key. VB string
''' comparison treats Nothing as equal to an empty string, so both a missing key and a missing value
''' count as not installed.
''' </summary>
Public Function VerificarDriverMySQL() As Boolean

    Dim PathReg As String = ""
    Dim ValName As String = ""
    Dim Path As String = ""

    Try
        '--VERSIONES MODERNAS
        PathReg = "HKEY_LOCAL_MACHINE\SOFTWARE\ODBC\ODBCINST.INI\MySQL ODBC 5.1 Driver"
        ValName = "Driver"
        Path = My.Computer.Registry.GetValue(PathReg, ValName, "")
        If Path <> "" Then
            VersionMySQL = "5.1"
            Return True
        End If


        PathReg = "HKEY_LOCAL_MACHINE\SOFTWARE\ODBC\ODBCINST.INI\MySQL ODBC 5.2 ANSI Driver"
        ValName = "Driver"
        Path = ""
        Path = My.Computer.Registry.GetValue(PathReg, ValName, "")
        If Path <> "" Then
            VersionMySQL = "5.2"
            Return True
        End If

        Return False

    Catch ex As Exception
        Return False
    End Try


End Function


''' <summary>
''' The steps run in order: the updater hand-off, month names, configuration, connection, current
''' period and prefixes. The period and prefix steps query Cn, so they must follow a successful
''' connect. Any connection failure ends the application after a message.
''' </summary>
Public Function Main() As Boolean

    'CONEXION
    Dim MsgEx As String = ""
    Dim PathActualizador As String = ""
    Dim NameProg As String = ""

    'IP
    Dim IP As String = ""
    Dim MachineName As String = ""
    Try
        BloquearCarga = False

        MachineName = UCase(My.Computer.Name)
        ' On any machine whose upper-cased name differs from the hard-coded one, the program
        ' checks for the updater. When there are no extra command-line arguments and
        ' demo_updater.exe exists, it starts the updater and ends this program. NameProg is
        ' filled, and the hand-off skipped, only when at least one argument follows the executable
        ' path.
        If MachineName <> "DEV-PC" Then
            If System.Environment.GetCommandLineArgs.Length > 1 Then
                NameProg = System.Environment.GetCommandLineArgs(0)
            End If

            If NameProg = "" Then
                PathActualizador = Application.StartupPath & "\demo_updater.exe"
                If Dir(PathActualizador) <> "" Then
                    'Existe el programa actualizador.
                    Shell(PathActualizador, vbNormalFocus)
                    End
                End If
            End If
        End If

        CargarMeses()

        If GetValoresConexion(MsgEx, IP) = False Then
            MsgBox(MsgEx, MsgBoxStyle.Information, "Conexión a base de datos")
            End
        End If

        If ModoConexion = 1 Then
            'ACCESS
            If ConectarAccess(MsgEx) = False Then
                MsgBox(MsgEx, MsgBoxStyle.Information, "Conexión a base de datos")
                End
            End If
        Else
            'MySQL
            If VerificarDriverMySQL() = False Then
                ' The result of the second check is not used. If no driver is found, VersionMySQL
                ' keeps its previous value and ConectarMySQL uses the 5.1 driver name.
                InstalarDriver()
                VerificarDriverMySQL()
            End If

            If ConectarMySQL(MsgEx, IP) = False Then
                MsgBox(MsgEx, MsgBoxStyle.Information, "Conexión a base de datos")
                End
            End If
        End If

        Main = Cn.State = ADODB.ObjectStateEnum.adStateOpen

        NumPerActual = GetNumPerActual()

        CargarPrefijos()

        Return True

    Catch ex As Exception
        MsgBox(ex.Message, MsgBoxStyle.Information, "Error en Main")
        Return False
    End Try


End Function

''' <summary>
''' Probes for a column by selecting it from at most one row of the shared Cn. Any error, such as an
''' unknown column or an unknown table, jumps to the handler, which returns False.
''' </summary>
Public Function ExisteCampoAccess(ByVal Tabla As String, ByVal Campo As String) As Boolean
    Dim SQL As String = ""
    Dim Rs As New ADODB.Recordset

    Err.Clear()
    On Error GoTo errExisteCampo

    If ModoConexion = 1 Then
        SQL = "Select Top 1 " & Campo & " From " & Tabla
    Else
        SQL = "Select " & Campo & " From " & Tabla & " LIMIT 1 "
    End If

    Rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
    Rs.Open(SQL, Cn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
    Rs.Close()

    Return True

errExisteCampo:
    Return False

End Function

''' <summary>
''' Uses the Jet-only TOP syntax on the connection that is passed in. Any error while opening the
''' query counts as the table not existing.
''' </summary>
Public Function ExisteTablaAccess(ByVal Cn As ADODB.Connection, ByVal Tabla As String) As Boolean

    Dim rs As New ADODB.Recordset
    Dim SQL As String = ""

    Err.Clear()
    On Error GoTo errGrabar

    SQL = "Select Top 1 * From " & Tabla

    rs.Open(SQL, Cn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

    rs.Close()
    rs = Nothing

    Return True

errGrabar:
    ExisteTablaAccess = False
    Err.Clear()

End Function


''' <summary>
''' Returns the largest value of Campo plus one. Condicion is appended raw after Where. With an
''' existing maximum of 41 the result is 42. An empty table, or no rows matching the condition,
''' gives a NULL maximum and therefore 1.
''' </summary>
Public Function ProximoId(ByVal Mcn As ADODB.Connection, ByVal Campo As String, ByVal Tabla As String, _
                          Optional ByVal Condicion As String = "", Optional ByVal MinimoValor As Long = -1) As Long

    Dim SQL As String = ""
    Dim rs As New ADODB.Recordset

    SQL = "Select Max(" & Campo & ") As Mayor From " & Tabla
    If Condicion <> "" Then
        SQL &= " Where " & Condicion
    End If

    rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
    rs.Open(SQL, Mcn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

    If Not IsDBNull(rs.Fields("Mayor").Value) Then
        ProximoId = rs.Fields("Mayor").Value + 1
    Else
        ProximoId = 1
    End If
    rs.Close()

End Function

''' <summary>
''' Both branches format the server's current date as day/month/four-digit year, so callers get the
''' same shape of string in either mode.
''' </summary>
Public Function FechaServer() As String

    Dim Rs As New ADODB.Recordset
    Dim MRet As String = ""
    Dim MSQL As String = ""

    If ModoConexion = 1 Then
        MSQL = "Select Format(Date(),'dd/mm/yyyy') as Fecha"
    Else
        MSQL = "SELECT DATE_FORMAT(CURRENT_DATE(),'%d/%m/%Y') AS FECHA"
    End If

    Rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
    Rs.Open(MSQL, Cn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

    MRet = Rs.Fields("Fecha").Value
    Rs.Close()


    FechaServer = MRet


End Function


''' <summary>
''' In Access mode the time is formatted as hh:nn:ss and the first 5 characters give hours and
''' minutes.
''' </summary>
Public Function HoraServer(Optional ByVal ConSegundos As Boolean = False) As String

    Dim MSQL As String = ""
    Dim Rs As New ADODB.Recordset
    Dim MRet As String = ""

    If ModoConexion = 1 Then

        MSQL = "Select"
        MSQL &= " Format(Time(),'hh:nn:ss')"
        MSQL &= " As Hora"

        Rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Rs.Open(MSQL, Cn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

        If ConSegundos = True Then
            MRet = Rs.Fields("Hora").Value
        Else
            MRet = Mid(Rs.Fields("Hora").Value, 1, 5)
        End If

        Rs.Close()
    Else

        MSQL = "Select CURTIME() "
        MSQL &= " As Hora"

        Rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Rs.Open(MSQL, Cn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

        ' The time is expected to start at position 12 of a 19-character value. For a 19-character
        ' value containing 09:15:30, the result is 09:15:30, or 09:15 without seconds. For any
        ' other length, a one-digit hour is assumed: 9:15:30 becomes 0 followed by 9:15:30, and
        ' 9:15 becomes 09:15 without seconds.
        If Len(Rs.Fields("Hora")) = 19 Then
            If ConSegundos = True Then
                MRet = Mid(Rs.Fields("Hora").Value, 12, 8)
            Else
                MRet = Mid(Rs.Fields("Hora").Value, 12, 5)
            End If
        Else
            If ConSegundos = True Then
                MRet = "0" & Mid(Rs.Fields("Hora").Value, 12, 7)
            Else
                MRet = "0" & Mid(Rs.Fields("Hora").Value, 12, 4)
            End If
        End If

        Rs.Close()
    End If

    HoraServer = MRet


End Function


''' <summary>
''' Returns the surname, one space and then the first name of the client with that document number.
''' Access joins the parts with + and MySQL with CONCAT. If no row matches, the result is an empty
''' string.
''' </summary>
Public Function GetNomClientePorDoc(ByVal NroDoc As Long) As String

    Dim MRet As String = ""
    Dim MSQL As String = ""

    Dim Rs As New ADODB.Recordset

    If ModoConexion = 1 Then
        MSQL = "Select vnd_ape + ' ' + vnd_nom as Cliente From clientes Where " & _
               "nrodoc = " & NroDoc
    Else
        MSQL = "Select concat(vnd_ape , ' ' , vnd_nom) as Cliente From clientes Where " & _
              "nrodoc = " & NroDoc
    End If


    Rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
    Rs.Open(MSQL, Cn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

    If Rs.RecordCount > 0 Then
        MRet = Rs.Fields(0).Value
    End If

    Rs.Close()

    GetNomClientePorDoc = MRet

End Function

''' <summary>
''' Access builds the text as MesPN de Anio, while MySQL reads the stored periodo column. Both
''' branches read the first row returned.
''' </summary>
Public Function GetNomPeriodo(ByVal NumPer As Integer) As String

    Dim MRet As String = ""
    Dim MSQL As String = ""

    Dim Rs As New ADODB.Recordset

    MSQL = "Select * From rangoperiodo Where NumPer = " & NumPer

    Rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
    Rs.Open(MSQL, Cn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

    If ModoConexion = 1 Then
        MRet = Rs.Fields.Item("MesPN").Value & " de " & Rs.Fields.Item("Anio").Value
    Else
        MRet = Rs.Fields.Item("periodo").Value
    End If

    Rs.Close()

    GetNomPeriodo = MRet

End Function

''' <summary>
''' The open period is the row whose Desde is set and whose Hasta is still null. If several rows
''' match, the first one returned wins. If none match, the result is 0.
''' </summary>
Public Function GetNumPerActual() As Long

    Dim MSQL As String = ""
    Dim Rs As New ADODB.Recordset

    Dim Mret As Long = 0

    MSQL = "Select NumPer From rangoperiodo Where Desde Is not Null And Hasta Is null"
    Rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
    Rs.Open(MSQL, Cn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

    If Rs.RecordCount > 0 Then
        Mret = Rs.Fields(0).Value
    End If
    Rs.Close()

    Return Mret

End Function

''' <summary>
''' Lists the current period and the CantPerAnt periods before it, newest first. For example, with a
''' current period of 120 and CantPerAnt of 3, NumPer 117 to 120 gives four rows. A CantPerAnt of 0
''' lists only the current period.
''' </summary>
Public Sub ListarPeriodosPN(ByRef Cbo As ComboBox, ByVal CantPerAnt As Integer)

    Dim MSQL As String = ""
    Dim CodigoActual As Long = 0

    Dim ComboGenerico As New lgGenerico
    CodigoActual = GetNumPerActual()

    Dim MsgRet As String = ""
    If ModoConexion = 1 Then
        MSQL = "Select NumPer,MesPN & ' ' & Ltrim(Str(Anio)) as Periodo From RangoPeriodo "
        MSQL &= " Where NumPer Between " & (CodigoActual - CantPerAnt) & " and " & CodigoActual
        MSQL &= " Order By 1 Desc "

    Else
        MSQL = "Select NumPer,CONCAT(MesPN , ' ' , CONVERT(Anio,CHAR(5))) as Periodo From RangoPeriodo "
        MSQL &= " Where NumPer Between " & (CodigoActual - CantPerAnt) & " and " & CodigoActual
        MSQL &= " Order By 1 Desc "
    End If

    ComboGenerico.CargarCombo(Cbo, "", True, MsgRet, MSQL, False)

End Sub

''' <summary>
''' Access mode delegates to the TOP probe. MySQL mode searches information_schema within the
''' connection's current database, with single quotes doubled inside the name.
''' </summary>
Public Function ExisteTabla(ByVal Mcn As ADODB.Connection, ByVal Tabla As String) As Boolean

    Dim MSQL As String = ""
    Dim Rs As New ADODB.Recordset

    If ModoConexion = 1 Then
        Return ExisteTablaAccess(Mcn, Tabla)
    Else
        MSQL = "SELECT * FROM information_schema.TABLES"
        MSQL &= " WHERE table_schema = DATABASE()"
        MSQL &= " AND table_name = '" & Replace(Tabla, "'", "''") & "'"
    End If
    Rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
    Rs.Open(MSQL, Mcn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)


    ExisteTabla = Rs.RecordCount > 0
    Rs.Close()


End Function

''' <summary>
''' The table is checked first so the caller gets a specific message when the table is missing. In
''' Access mode the column probe runs on the module's Cn, not on Mcn.
''' </summary>
Public Function ExisteCampo(ByVal Mcn As ADODB.Connection, ByVal Tabla As String, ByVal Campo As String, ByRef MsgRet As String) As Boolean

    Dim MSQL As String = ""
    Dim Rs As New ADODB.Recordset

    Dim Cant As Long = 0
    Dim MRetorno As Boolean = False

    If ExisteTabla(Mcn, Tabla) = False Then
        MsgRet = "La tabla " & UCase(Tabla) & " no existe en la base de datos"
        Return False
    End If

    If ModoConexion = 1 Then
        Return ExisteCampoAccess(Tabla, Campo)
    Else
        ' Because SHOW COLUMNS uses LIKE, any _ or % inside Campo acts as a wildcard.
        MSQL = "SHOW COLUMNS FROM " & Tabla & " LIKE '" & Replace(Campo, "'", "''") & "'"

        Rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Rs.Open(MSQL, Mcn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

        MRetorno = Rs.RecordCount > 0

        Rs.Close()

        Return MRetorno

    End If

End Function


''' <summary>
''' Command with its values bound in order to the ? marks.
''' </summary>
Public Function Comando(ByVal Mcn As ADODB.Connection, ByVal Sql As String, ByVal ParamArray Valores() As Object) As ADODB.Command
    Dim Cmd As New ADODB.Command
    Cmd.ActiveConnection = Mcn
    Cmd.CommandText = Sql
    For Each V In Valores
        ' A string or Nothing is bound as adVarChar sized to its length. The size is at least 1,
        ' so Nothing or an empty string is sent as an empty string.
        If V Is Nothing OrElse TypeOf V Is String Then
            Cmd.Parameters.Append(Cmd.CreateParameter("", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(V)), If(V, "")))
        Else
            ' Decimal and Double values are bound as adDouble, and every other value that is not a
            ' string is bound as adBigInt. For example, passing "x" and 5 gives a varchar of size
            ' 1 followed by a bigint. The command is returned without being executed.
            Cmd.Parameters.Append(Cmd.CreateParameter("", If(TypeOf V Is Decimal Or TypeOf V Is Double, ADODB.DataTypeEnum.adDouble, ADODB.DataTypeEnum.adBigInt), ADODB.ParameterDirectionEnum.adParamInput, , V))
        End If
    Next
    Return Cmd
End Function

End Module
