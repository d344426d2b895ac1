Imports System.Data.SqlClient

Namespace Negocio
    ''' <summary>
    ''' Acceso a la base Peaje_PELDARIA (SQL Server). Las lecturas regresan un DataSet (Nothing si
    ''' fallan); las escrituras regresan la excepción, o Nothing si todo salió bien.
    ''' </summary>
    Public Class ConexionDatos
        ''' <summary>
        ''' Set once by the constructor and read by AbrirConexion on every call. If
        ''' Configuracion.xml is missing or lacks the key, it stays empty, so each call fails when
        ''' it opens the connection. That failure reaches the caller as Nothing or as the returned
        ''' exception.
        ''' </summary>
        Private _cadenaConexion As String = ""

        ''' <summary>
        ''' esLocal = True toma ConexionAccessLocal de Configuracion.xml, False ConexionAccessRemoto.
        ''' No falla: los formularios la crean al inicializar sus campos.
        ''' </summary>
        Public Sub New(esLocal As Boolean, Optional opcion As Integer = 0)
            ' NConfiguracion.ObtenerValor catches its own errors and returns "", so creating this
            ' object never throws, even with no configuration file. The opcion argument is not
            ' read.
            _cadenaConexion = NConfiguracion.ObtenerValor(IIf(esLocal, "ConexionAccessLocal", "ConexionAccessRemoto"))
        End Sub

#Region "Ejecución"
        ''' <summary>
        ''' Each public call gets its own new, open connection and disposes it through Using, so no
        ''' connection or transaction is shared between calls. Open throws on an empty or invalid
        ''' connection string, and the callers' Try blocks turn that into their error result.
        ''' </summary>
        Private Function AbrirConexion() As SqlConnection
            Dim conexion As New SqlConnection(_cadenaConexion)
            conexion.Open()
            Return conexion
        End Function

        ''' <summary>Ejecuta la consulta con sus parámetros (@nombre) y regresa sus resultados; Nothing si falla.</summary>
        Public Function ObtenerFuenteDeDatos(consulta As String, ParamArray parametros() As SqlParameter) As DataSet
            ' Every failure, whether connection, SQL text or parameter, ends as Nothing. A query
            ' that runs but finds no rows instead returns a DataSet with an empty table.
            ' EsFuenteDatosValido treats both cases the same.
            Try
                Using conexion As SqlConnection = AbrirConexion()
                    Using adaptador As New SqlDataAdapter(consulta, conexion)
                        ' Parameters bind by name to the @ markers in the query text. When no
                        ' parameters are passed, the ParamArray is an empty array and nothing is
                        ' added.
                        adaptador.SelectCommand.Parameters.AddRange(parametros)
                        Dim datos As New DataSet
                        ' Each result set of the batch becomes one table, in order: Tables(0),
                        ' Tables(1), and so on. Callers read only Tables(0).
                        adaptador.Fill(datos)
                        ' Returning from inside the Using blocks still disposes the adapter and
                        ' closes the connection before control leaves the method.
                        Return datos
                    End Using
                End Using
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>Ejecuta un procedimiento almacenado sin parámetros; Nothing si falla.</summary>
        Public Function ObtenerFuenteDeDatosStore(procedimiento As String) As DataSet
            Try
                Using conexion As SqlConnection = AbrirConexion()
                    Using comando As New SqlCommand(procedimiento, conexion)
                        ' The text is taken as the name of a stored procedure, not as SQL. Since
                        ' no parameters can be passed, the procedure must need none.
                        comando.CommandType = CommandType.StoredProcedure
                        Using adaptador As New SqlDataAdapter(comando)
                            Dim datos As New DataSet
                            adaptador.Fill(datos)
                            Return datos
                        End Using
                    End Using
                End Using
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Only the first table is checked. It is valid only when it has at least one row. A failed
        ''' read (Nothing) and an empty result both give False.
        ''' </summary>
        Public Function EsFuenteDatosValido(datos As DataSet) As Boolean
            Try
                If datos Is Nothing Then Return False
                If datos.Tables.Count <= 0 Then Return False
                If datos.Tables(0).Rows.Count <= 0 Then Return False
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>Ejecuta sentencias que no regresan filas (sin transacción: BACKUP, DBCC…), con sus parámetros (@nombre).</summary>
        Public Function Actualizar(consulta As String, ParamArray parametros() As SqlParameter) As Exception
            ' Errors are returned, not thrown, so every caller must compare the result with
            ' Nothing to know whether the statement ran.
            Try
                Using conexion As SqlConnection = AbrirConexion()
                    Using comando As New SqlCommand(consulta, conexion)
                        comando.Parameters.AddRange(parametros)
                        ' A timeout of 0 means no limit, so long statements such as BACKUP or DBCC
                        ' run to the end while the calling thread waits.
                        comando.CommandTimeout = 0
                        ' The affected-row count is ignored. An UPDATE or DELETE that matches no
                        ' row still returns Nothing, just like a success.
                        comando.ExecuteNonQuery()
                    End Using
                End Using
                Return Nothing
            Catch ex As Exception
                Return ex
            End Try
        End Function

        ''' <summary>
        ''' The text runs as a single batch with no parameters and no timeout, through Actualizar.
        ''' SqlCommand does not understand GO separators, so the script must be one plain T-SQL
        ''' batch.
        ''' </summary>
        Public Function ProcesarDatosTarifa(consulta As String) As Exception
            Return Actualizar(consulta)
        End Function

        ''' <summary>valor = primera columna de la primera fila (sin cambio si no hay dato).</summary>
        Public Function Maximo(consulta As String, ByRef valor As Long) As Exception
            Try
                Using conexion As SqlConnection = AbrirConexion()
                    Using comando As New SqlCommand(consulta, conexion)
                        ' ExecuteScalar reads only the first column of the first row. It returns
                        ' Nothing when there are no rows, and DBNull when the value is NULL, for
                        ' example MAX over an empty table. In both cases the caller's valor keeps
                        ' its prior value.
                        Dim resultado As Object = comando.ExecuteScalar()
                        ' Convert.ToInt64 rounds a decimal result, so 12.6 becomes 13. It throws
                        ' on non-numeric text, and that exception is returned.
                        If resultado IsNot Nothing AndAlso Not IsDBNull(resultado) Then valor = Convert.ToInt64(resultado)
                    End Using
                End Using
                Return Nothing
            Catch ex As Exception
                Return ex
            End Try
        End Function

        ''' <summary>Agrega el valor como parámetro @pN (Nothing va como NULL) y regresa su nombre.</summary>
        Private Shared Function Marcador(parametros As List(Of SqlParameter), valor As Object) As String
            ' The name comes from the list's size before the value is added. This gives @p0, @p1,
            ' … in the order of the calls, unique within one list. The third value added is named
            ' @p2.
            Dim nombre As String = "@p" & parametros.Count
            ' The two-argument If sends DBNull.Value when valor is Nothing, so the column receives
            ' NULL. Otherwise the SqlParameter type is inferred from the value's runtime type.
            parametros.Add(New SqlParameter(nombre, If(valor, DBNull.Value)))
            Return nombre
        End Function

        ''' <summary>UPDATE tabla SET columnas=valores WHERE llaves=valores, o INSERT de llaves y columnas.</summary>
        Private Function Guardar(tabla As String, edicion As Boolean, llaves As String(), valoresLlave As Object(),
                                 columnas As String(), valores As Object()) As Exception
            ' Only values become parameters. The table and column names are joined into the SQL
            ' text, which is why they come from the fixed arrays in this class. Guardar has no
            ' Try, so an index error in building the lists is thrown to its caller instead of
            ' being returned.
            Dim sql As String
            Dim parametros As New List(Of SqlParameter)
            ' For an UPDATE, the SET values take the first markers and the keys follow. For Turno
            ' this gives SET Turno=@p0,HoraInicio=@p1,HoraFin=@p2,Activo=@p3 WHERE CasetaID=@p4
            ' AND TurnoID=@p5.
            If edicion Then
                Dim asignaciones As New List(Of String)
                ' Names and values are paired by index, so valores must be at least as long as
                ' columnas.
                For i As Integer = 0 To columnas.Length - 1
                    asignaciones.Add(columnas(i) & "=" & Marcador(parametros, valores(i)))
                Next
                Dim condiciones As New List(Of String)
                For i As Integer = 0 To llaves.Length - 1
                    condiciones.Add(llaves(i) & "=" & Marcador(parametros, valoresLlave(i)))
                Next
                ' Every caller that edits passes at least one key. The WHERE clause therefore
                ' always limits the update to the rows that match all of the keys.
                sql = "UPDATE " & tabla & " SET " & String.Join(",", asignaciones) & " WHERE " & String.Join(" AND ", condiciones)
            Else
                ' For an INSERT, keys come first and then the columns. The markers are built in
                ' the same order, so that names and values line up.
                Dim nombres As New List(Of String)(llaves)
                nombres.AddRange(columnas)
                Dim marcadores As New List(Of String)
                ' Enumerable.Concat joins key values and column values in the same order as
                ' nombres. If the counts differ, SQL Server rejects the INSERT, and the error
                ' comes back through Actualizar.
                For Each v As Object In valoresLlave.Concat(valores)
                    marcadores.Add(Marcador(parametros, v))
                Next
                ' DetalleTipoPago, for example, gives INSERT INTO DetalleTipoPago
                ' (CasetaID,TipoPagoID,VehiculoID) VALUES (@p0,@p1,@p2).
                sql = "INSERT INTO " & tabla & " (" & String.Join(",", nombres) & ") VALUES (" & String.Join(",", marcadores) & ")"
            End If
            ' The result is Actualizar's: Nothing on success, or the SQL exception. There is no
            ' transaction and no timeout.
            Return Actualizar(sql, parametros.ToArray())
        End Function
#End Region

#Region "Catálogos"
        Public Function GuardarDatosTurno(casetaID As Integer, turnoID As Integer, turno As String, horaInicio As String,
                                          horaFin As String, activo As String, edicion As Boolean) As Exception
            ' CasetaID and TurnoID together pick the row on edit. On insert, both are written
            ' explicitly.
            Return Guardar("Turno", edicion, {"CasetaID", "TurnoID"}, {casetaID, turnoID},
                           {"Turno", "HoraInicio", "HoraFin", "Activo"}, {turno, horaInicio, horaFin, activo})
        End Function

        Public Function GuardarDatosTipoPago(casetaID As Integer, tipoPagoID As String, tipo As String, activo As String,
                                             esMarcacion As Integer, edicion As Boolean) As Exception
            Return Guardar("TipoPago", edicion, {"CasetaID", "TipoPagoID"}, {casetaID, tipoPagoID},
                           {"Tipo", "Activo", "EsMarcacion"}, {tipo, activo, esMarcacion})
        End Function

        Public Function GuardarDatosUsuario(casetaID As Integer, usuarioID As Integer, nombre As String, paterno As String,
                                            materno As String, password As Integer, usuarioTipoID As String, activo As String,
                                            edicion As Boolean) As Exception
            Try
                Dim columnas As String() = {"Nombre", "ApellidoPaterno", "ApellidoMaterno", "Password", "UsuarioTipoID", "Activo", "CasetaID"}
                ' CInt(usuarioTipoID) throws on empty or non-numeric text. The Try below catches
                ' it and returns it as the exception.
                Dim valores As Object() = {nombre, paterno, materno, password, CInt(usuarioTipoID), activo, casetaID}
                ' Fecha, the current local time, is added only when inserting, so an edit leaves
                ' the creation date unchanged.
                If Not edicion Then
                    columnas = columnas.Concat({"Fecha"}).ToArray()
                    valores = valores.Concat({CObj(Now)}).ToArray()
                End If
                ' UsuarioID is the key on both paths. On insert it is written along with the other
                ' columns rather than being generated.
                Return Guardar("Usuario", edicion, {"UsuarioID"}, {usuarioID}, columnas, valores)
            Catch ex As Exception
                Return ex
            End Try
        End Function

        Public Function GuardarDatosModelo(solicitarDatos As Boolean, casetaID As Integer, consecutivoID As String, tipoPagoID As String,
                                           folio As Boolean, imprime As Boolean, barrera As Boolean, ticket As String,
                                           titulacion As String, edicion As Boolean) As Exception
            Try
                Dim columnas As String() = {"TipoPagoID", "Folio", "Imprime", "Barrera", "Ticket", "Titulacion", "SolicitarDatos", "CasetaID"}
                Dim valores As Object() = {tipoPagoID, folio, imprime, barrera, ticket, titulacion, solicitarDatos, casetaID}
                ' On edit, the row is found by ConsecutivoID, and an empty or non-numeric
                ' consecutivoID makes CInt throw, which is returned. On insert, no key is written
                ' and the value is left to the database.
                If edicion Then Return Guardar("Tickets", True, {"ConsecutivoID"}, {CInt(consecutivoID)}, columnas, valores)
                Return Guardar("Tickets", False, {}, {}, columnas, valores)
            Catch ex As Exception
                Return ex
            End Try
        End Function

        Public Function GuardarExcento(casetaID As Integer, excentoID As String, dependencia As String, imagen As String,
                                       esActivo As Boolean, edicion As Boolean) As Exception
            Try
                Dim columnas As String() = {"Dependencia", "Imagen", "EsActivo", "CasetaID"}
                Dim valores As Object() = {dependencia, imagen, esActivo, casetaID}
                ' Same pattern as GuardarDatosModelo: edit by ExcentoID, insert without writing
                ' the key.
                If edicion Then Return Guardar("Excentos", True, {"ExcentoID"}, {CInt(excentoID)}, columnas, valores)
                Return Guardar("Excentos", False, {}, {}, columnas, valores)
            Catch ex As Exception
                Return ex
            End Try
        End Function

        Public Function EliminarDatosPagoDetalle(tipoPagoID As String) As Exception
            ' The filter is only TipoPagoID, so the detail rows of that payment type are deleted
            ' for every caseta. GuardarDatosPagoDetalle only inserts, so replacing a set of
            ' vehicles means deleting first.
            Return Actualizar("DELETE FROM DetalleTipoPago WHERE TipoPagoID=@TipoPagoID", New SqlParameter("@TipoPagoID", tipoPagoID))
        End Function

        Public Function GuardarDatosPagoDetalle(casetaID As Integer, tipoPagoID As String, vehiculoID As String) As Exception
            ' With no non-key columns, this is a plain INSERT of the three identifiers.
            Return Guardar("DetalleTipoPago", False, {"CasetaID", "TipoPagoID", "VehiculoID"}, {casetaID, tipoPagoID, vehiculoID}, {}, {})
        End Function

        ''' <summary>Por el momento sólo actualiza la fila Consecutivo de Folio.</summary>
        Public Function InicializarFolio(consecutivo As Integer, folio As Integer, secuencial As Integer,
                                         operacionID As Short, sentido As String) As Exception
            ' Updates the row whose Consecutivo matches. If no row matches, nothing changes and
            ' the result is still Nothing.
            Return Guardar("Folio", True, {"Consecutivo"}, {consecutivo},
                           {"Folio", "Secuencial", "OperacionID", "Sentido"}, {folio, secuencial, operacionID, sentido})
        End Function

        Public Function GuardarDatosTarifa(tarifa As Entidades.Tarifa) As Exception
            ' Always inserts. FechaCarga is the time of this call, and a Tarifa string field left
            ' as Nothing goes in as NULL through Marcador.
            Return Guardar("Tarifa", False, {}, {},
                           {"CasetaID", "TramoID", "TipoPagoID", "VehiculoID", "Importe", "ImporteEjeLigero", "ImporteEjePesado",
                            "FechaInicio", "FechaFin", "Activo", "FechaCarga", "MEE", "Enproceso"},
                           {tarifa.CasetaID, tarifa.TramoID, tarifa.TipoPagoID, tarifa.VehiculoID, tarifa.Importe, tarifa.ImporteEjeLigero,
                            tarifa.ImporteEjePesado, tarifa.FechaInicio, tarifa.FechaFin, tarifa.Activo, Now, tarifa.MEE, tarifa.Enproceso})
        End Function

        ''' <summary>Marca como no enviados los aforos entre las dos fechas para que se vuelvan a enviar.</summary>
        Public Function CambiarEstatusEnvioAforo(desde As DateTime, hasta As DateTime) As Exception
            ' BETWEEN includes both ends, so aforos exactly at desde or hasta are marked as well.
            Return Actualizar("UPDATE Aforo SET Enviado=0 WHERE Fecha BETWEEN @Desde AND @Hasta", New SqlParameter("@Desde", desde), New SqlParameter("@Hasta", hasta))
        End Function

        Public Function GuardarDatosLog(usuarioID As String, menuID As Integer, observacion As String, carrilID As Integer,
                                        cuerpo As String) As Exception
            Try
                ' The brackets quote Log as a table name. CInt(usuarioID) throws on non-numeric
                ' text, and the Try returns that exception.
                Return Guardar("[Log]", False, {}, {}, {"UsuarioID", "MenuID", "Observacion", "Fecha", "CarrilID", "Cuerpo"},
                               {CInt(usuarioID), menuID, observacion, Now, carrilID, cuerpo})
            Catch ex As Exception
                Return ex
            End Try
        End Function
#End Region

#Region "Dispositivos, carriles y plazas"
        ''' <summary>userID y pws van a ClaveID y Password (frmEdicionDispositivo manda "" en claveID y password).</summary>
        Public Function GuardarDispositivo(casetaID As Integer, tcp2 As String, comandoAbre As String, comandoCierre As String,
                                           comandoPrefijo As String, userID As String, pws As String, dispositivoID As String,
                                           dispositivo As String, subMarca As String, marca As String, ipInterna As String,
                                           ipExterna As String, tcp As String, ftp As String, serialInferior As String,
                                           serialSuperior As String, velocidad As String, activo As Boolean, catalogo As String,
                                           claveID As String, password As String, barreraPre As String, barreraPosAbre As String,
                                           barreraPosCierra As String, semaforoAlto As String, semaforoSigue As String,
                                           marquesinaCR As String, marquesinaIAV As String, marquesinaOperacion As String,
                                           sonidoAlarma As String, retardo As String, ip As Integer, edicion As Boolean) As Exception
            Try
                ' The claveID and password parameters are not read. Only dispositivoID is used as
                ' the key, and only when editing.
                Dim columnas As String() = {"CasetaID", "TCP2", "ComandoAbre", "ComandoCierre", "ComandoPrefijo", "ClaveID", "Password",
                                            "Dispositivo", "SubMarca", "Marca", "IPInterna", "IPExterna", "TCP", "FTP", "SerialInferior",
                                            "SerialSuperior", "Velocidad", "Activo", "Catalogo", "BarreraPre", "BarreraPosAbre",
                                            "BarreraPosCierra", "SemaforoAlto", "SemaforoSigue", "MarquesinaCR", "MarquesinaIAV",
                                            "MarquesinaOperacion", "SonidoAlarma", "Retardo", "IP"}
                ' Thirty names and thirty values, paired by position. The numeric fields pass
                ' through Numero, and ip is stored as a Boolean: any nonzero value is True.
                Dim valores As Object() = {casetaID, tcp2, comandoAbre, comandoCierre, comandoPrefijo, userID, pws,
                                           dispositivo, subMarca, marca, ipInterna, ipExterna, tcp, ftp, Numero(serialInferior),
                                           Numero(serialSuperior), Numero(velocidad), activo, catalogo, Numero(barreraPre), Numero(barreraPosAbre),
                                           Numero(barreraPosCierra), Numero(semaforoAlto), Numero(semaforoSigue), Numero(marquesinaCR), Numero(marquesinaIAV),
                                           Numero(marquesinaOperacion), Numero(sonidoAlarma), Numero(retardo), ip <> 0}
                If edicion Then Return Guardar("Dispositivo", True, {"DispositivoID"}, {CInt(dispositivoID)}, columnas, valores)
                Return Guardar("Dispositivo", False, {}, {}, columnas, valores)
            Catch ex As Exception
                Return ex
            End Try
        End Function

        ''' <summary>Texto numérico (con la cultura actual, como lo da NumericUpDown.Value) a Decimal.</summary>
        Private Shared Function Numero(texto As String) As Decimal
            ' CDec parses with the current culture, so "2,5" is 2.5 where comma is the decimal
            ' separator. Text that is not numeric throws, and GuardarDispositivo returns that
            ' exception.
            Return IIf(String.IsNullOrEmpty(texto), 0D, CDec(texto))
        End Function

        ''' <summary>Edita (edicion) el carril con ese Consecutivo o lo da de alta, en el orden de columnas de Carril.</summary>
        Public Function GuardarDatosCarril(carrilEdicion As Integer, carrilID As String, carrilNacional As String, cuerpo As String,
                                           casetaID As String, caseta As String, tramoID As String, tramo As String,
                                           ipServidor As String, telepeaje As String, ftp As String, operacion As String,
                                           aforo As String, tolerancia As Integer, operacionID As Object, esReversible As Integer,
                                           ipReversible As String, esManual As Integer, iva As String, tiempoEAP As Integer,
                                           omitirTolerancia As Integer, maximoDE As Integer, opcionesCorte As Integer,
                                           validaLogin As Integer, mostrarConfiguracion As Integer, forzarCorte As Integer,
                                           imprimirTira As Integer, encriptarTira As Integer, pdfTira As Integer, ipFPLocal As String,
                                           solicitarFondoInicial As Integer, solicitarAutorizacion As Integer, solicitarPlacas As Integer,
                                           mostrarTramos As Integer, mismaTarifaTramos As Integer, cobrarEEL As Integer,
                                           unidadUSB As String, sentidoID As Object, mostrarDisplay As Integer, mostrarMarcacion As Integer,
                                           mini As Integer, tipoTXT As String, plaza As String, activo As Integer, consecutivo As Integer,
                                           edicion As Boolean) As Exception
            Try
                ' Forty-three names paired by position with the values below. The order follows
                ' the table rather than the parameter list: OperacionID comes before Aforo and
                ' TipoTXT before MostrarDisplay. Keep both arrays in step when adding a column.
                Dim columnas As String() = {"CarrilID", "CarrilNacional", "Cuerpo", "CasetaID", "Caseta", "TramoID", "Tramo", "IPServidor",
                                            "Telepeaje", "FTP", "Operacion", "OperacionID", "Aforo", "Tolerancia", "EsReversible",
                                            "IPReversible", "EsManual", "IVA", "TiempoEAP", "OmitirTolerancia", "MaximoDE", "OpcionesCorte",
                                            "ValidaLogin", "MostrarConfiguracion", "ForzarCorte", "ImprimirTira", "EncriptarTira", "PDFTira",
                                            "IPFPLocal", "SolicitarFondoInicial", "SolicitarAutorizacion", "SolicitarPlacas", "MostrarTramos",
                                            "MismaTarifaTramos", "CobrarEEL", "UnidadUSB", "SentidoID", "TipoTXT", "MostrarDisplay",
                                            "MostrarMarcacion", "Mini", "Plaza", "Activo"}
                ' CInt on the Object arguments operacionID and sentidoID gives 0 for Nothing and
                ' throws for DBNull or non-numeric text. The same applies to CInt on the text IDs.
                ' Any such exception is returned by the Catch. carrilEdicion is not used.
                Dim valores As Object() = {CInt(carrilID), carrilNacional, cuerpo, CInt(casetaID), caseta, CInt(tramoID), tramo, ipServidor,
                                           telepeaje, ftp, operacion, CInt(operacionID), aforo, tolerancia, esReversible,
                                           ipReversible, esManual, CInt(iva), tiempoEAP, omitirTolerancia, maximoDE, opcionesCorte,
                                           validaLogin, mostrarConfiguracion, forzarCorte, imprimirTira, encriptarTira, pdfTira,
                                           ipFPLocal, solicitarFondoInicial, solicitarAutorizacion, solicitarPlacas, mostrarTramos,
                                           mismaTarifaTramos, cobrarEEL, unidadUSB, CInt(sentidoID), tipoTXT, mostrarDisplay,
                                           mostrarMarcacion, mini, plaza, activo}
                ' The key is Consecutivo, not CarrilID, so an edit can also change the CarrilID
                ' column.
                If edicion Then Return Guardar("Carril", True, {"Consecutivo"}, {consecutivo}, columnas, valores)
                Return Guardar("Carril", False, {}, {}, columnas, valores)
            Catch ex As Exception
                Return ex
            End Try
        End Function

        ''' <summary>Columnas de Plazas en el orden de los argumentos de GuardarPlaza.</summary>
        Private Shared ReadOnly _columnasPlaza As String() = {
            "Id", "CasetaID", "Carril", "Cuerpo", "ActivarLogECT", "ActivarLogEAP", "ActivarLogTitulacion", "ActivarLogTeclado",
            "simulaPOS", "TiempoPago", "TiempoEAP", "MostrarAforo", "ConAsistente", "ActivarLogECTR", "SinPulso", "ComandoConEspacio",
            "ToleranciaLectura", "CobroTLPAutomatico", "TiempoEliminaPlaca", "EliminarPLacas", "FTPRespaldoPlacas", "MostrarCancelados",
            "RetardoHiloDisplayPOS", "TipoClasificacion", "unsolopulsobarrera", "telepeajePRE", "IncluyeNumeroCliente",
            "TotalNumeroCliente", "EsResolucionMenor1024", "MostrarTextoRelevadores", "ValidarEstatusBase", "MostrarDisplayLCD",
            "RetardoCobroTLP", "EsperarLoopCabina", "MostrarBotonELU", "MostrarBotonIAV", "TiempoSonidoAlarma", "RetardoBajaBarrera",
            "SemaforoPorTiempo", "GuardarTagRechazados", "TiempoCaducadoLecturas", "ControlTarjeta", "ValidarSesionCR",
            "TitulacionPorAIX", "UsuarioAIX", "PasswordAIX", "URL", "URLAIX", "MostrarBateria", "RangoSincronizacion",
            "RangoDesconexion", "RangoReplicacion", "RetardoCobro", "AlarmaECT", "AlarmaEAP", "AlarmaTarjeta", "ProcesarAlarma",
            "TiempoProcesarAlarmaEAP", "TiempoReapertura", "AbreBarreraManual", "TiempoCruce", "MostrarPruebas",
            "ActivarEsperarCruce", "AlmacenarPeticionBarera", "SincronizacionRED", "IPDisplay", "ambiente", "ambienteURL",
            "Telepeaje", "UsuarioTPV", "PasswordTPV", "EnviarAlarmaDisplay", "EnviarAlarmaReplicador", "EnviarAlarmaServidor",
            "EnviarAlarmaPLacas", "EnviarAlarmaImpresora", "EnviarTelepeaje", "ExclusivoTagValidoAbre", "ExclusivoTagValidoCierra",
            "ExclusivoTagInValidoAbre", "ExclusivoTagInValidoCierra", "ExclusivoMarquesinaActivo", "ExclusivoMarquesinaInActivo",
            "ExclusivoTagPanelValido", "ExclusivoTagPanelInValido", "ExclusivoTagPanelApagado", "RetardoPanel", "PosicionX",
            "PosicionY", "PosicionXExcentos", "PosicionYExcentos", "Sentido", "DesconexionDispositivos", "GuardarLogTarjeta",
            "GuardarLogCobro", "TomarFoto"}

        ''' <summary>
        ''' Una fila de Plazas: los 96 valores en el orden de _columnasPlaza (Id primero) y al final
        ''' edicion (True actualiza la fila con ese Id, False la da de alta y la base le asigna su Id).
        ''' </summary>
        Public Function GuardarPlaza(ParamArray valores() As Object) As Exception
            Try
                ' Exactly 97 arguments are required: the 96 values plus the edicion flag. Any
                ' other count raises an ArgumentException, which the Catch returns instead of
                ' throwing.
                If valores.Length <> _columnasPlaza.Length + 1 Then
                    Throw New ArgumentException("GuardarPlaza espera " & (_columnasPlaza.Length + 1) & " valores.")
                End If
                ' The flag is the last argument. With 97 arguments, that is valores(96).
                Dim edicion As Boolean = CBool(valores(valores.Length - 1))
                ' Id is never written. The SET or INSERT list uses the other 95 names.
                Dim columnas As String() = _columnasPlaza.Skip(1).ToArray()
                ' Skipping Id and taking 95 values leaves out the trailing edicion flag, so
                ' datos(i) pairs with columnas(i).
                Dim datos As Object() = valores.Skip(1).Take(columnas.Length).ToArray()
                ' Only when editing is valores(0) used, as the Id that picks the row.
                If edicion Then Return Guardar("Plazas", True, {"Id"}, {valores(0)}, columnas, datos)
                Return Guardar("Plazas", False, {}, {}, columnas, datos)
            Catch ex As Exception
                Return ex
            End Try
        End Function
#End Region
    End Class
End Namespace
