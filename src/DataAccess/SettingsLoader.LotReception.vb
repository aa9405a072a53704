' Looks up one reception record by the number and line passed in, and copies its columns into the
' shared Monitoring.SessionState and into fields of DeliveryConfig.ConnectionConfig,
' Accounting.PayCalculator and Bootstrap.Initializer. Control runs in order: guard on the inputs,
' reset part of the session state, run the main query, fill and derive fields from the first row,
' close the reader, then optionally run a second lookup by ResultId. Several derived values
' (freshness, hologram range, remapped StandardId, print flag) are worked out from columns read
' earlier in the same row. Session fields that are not reset keep values from an earlier call
' whenever this row leaves them unset.
Namespace DataAccess
    Partial Module SettingsLoader


        ''' <summary>
        ''' oTrgSup and oTrgVar are only read and quoted into the WHERE clause; oTrgLot is the
        ''' output, left as "" unless a row is found.
        ''' </summary>
        Public Sub LoadSettings(ByRef oTrgLot As String, ByRef oTrgSup As String, ByRef oTrgVar As String)
            Dim qryLOckR As Boolean = False

            ' Or evaluates both sides; on this early exit neither oTrgLot nor any session field is
            ' touched, so the caller still sees the previous call's state.
            If oTrgSup = "" Or oTrgVar = "" Then
                Exit Sub
            End If

            Dim Cnn As SqlClient.SqlConnection
            Dim NumSer As Integer
            Dim rd As SqlClient.SqlDataReader

            Dim Sql1, qyDue As String
            Dim CtrlOk As Boolean
            Dim FechaSQL As String
            FechaSQL = DataAccess.Connections.SqlConnections.Database.GetSqlDateTime

            rd = Nothing
            Cnn = New SqlClient.SqlConnection

            ' Only these fields are reset; every other session field keeps its earlier value if
            ' the row is missing or a later read fails.
            Monitoring.SessionState.RecordFound = 0
            Monitoring.SessionState.StatusCode = 0
            Monitoring.SessionState.RetryCount = 0
            Monitoring.SessionState.RetryCount = 0
            Monitoring.SessionState.ErrorCode = 0
            Monitoring.SessionState.BprId = 0
            Monitoring.SessionState.SerialNumberId = 0
            Monitoring.SessionState.LastMessage = ""
            ' Cleared here so that a lookup finding no row hands back an empty oTrgLot.
            oTrgLot = ""
            Monitoring.SessionState.OrderedKilos = 0
            Sql1 = ""
            Sql1 = "  SELECT   IngId, VarId, IngDescripcion, FchPrd, cast(VENCE as Date)  as VENCE, NumSerieId, "
            Sql1 = Sql1 & " MAQUINA = (SELECT Tabla17.Descripcion FROM MtHojDist INNER JOIN Tabla17 ON MtHojDist.OPMAQUILA = Tabla17.Tabla17) , "
            Sql1 = Sql1 & "Tabla14 as RecpID "
            Sql1 = Sql1 & ", KilosNeto, Poke"
            Sql1 = Sql1 & " , LoteIdExt, LoteCntPorBulto,qyBultosIng,qyBultosPed "
            Sql1 = Sql1 & ",qyBultosIng"
            Sql1 = Sql1 & ",EquipoId"
            Sql1 = Sql1 & ",Calificacion,BprId,PlantaId"
            Sql1 = Sql1 & ",FechaLaminado"
            Sql1 = Sql1 & ",PelAno,PelMes"
            Sql1 = Sql1 & ",ImportacionId"
            Sql1 = Sql1 & ",(Select top 1 CNTDSC from tabla28 where Tabla28=ImportacionId) as Importacion "
            Sql1 = Sql1 & ",TIPO_ING "
            Sql1 = Sql1 & ",KilosPedido"
            Sql1 = Sql1 & ",CONVERT (money,KilosPedido,1) AS FKPED "
            ' The join matches the two tables on five columns at once (bundle count, item,
            ' variation, date and store), so a row appears only when all five agree.
            Sql1 = Sql1 & " FROM HDR_PUAL INNER JOIN HOJ_DIST_C ON HDR_PUAL.BULTOS = HOJ_DIST_C.QyBultosIng AND HDR_PUAL.ING_ID = HOJ_DIST_C.IngId AND HDR_PUAL.VAR_ID = HOJ_DIST_C.VarId AND HDR_PUAL.FCH_INGR = HOJ_DIST_C.FchPrd AND HDR_PUAL.RECPID = HOJ_DIST_C.AlmacenId "
            ' Single quotes in both inputs are doubled before being placed inside the quoted
            ' literals, so a value like O'Brien becomes O''Brien.
            Sql1 = Sql1 & " WHERE HDR_PUAL.NUMID ='" & Replace(oTrgSup, "'", "''") & "' AND HDR_PUAL.LINEA='" & Replace(oTrgVar, "'", "''") & "'"

            DataAccess.Connections.SqlConnections.Database.GetReader(Cnn, Sql1, rd)
            ' Installed after GetReader, so from rd.Read onward any error jumps to CerrarLector,
            ' which closes the reader before rethrowing.
            On Error GoTo CerrarLector

            ' Only the first matching row is used; with no row every reset field stays at zero or
            ' blank.
            If rd.Read Then

                Monitoring.SessionState.LastMessage = "Hoj"
                Monitoring.SessionState.Title = rd("IngId")     'Insumo
                Monitoring.SessionState.Label2 = rd("VarId")      'Variacion
                Monitoring.SessionState.ReceptionDate = rd("FchPrd")     'Fch Recepcion
                Monitoring.SessionState.Description = rd("VENCE")     'Vence
                qyDue = rd("VENCE")
                ' Prefixing "" turns a DBNull column into text that Val reads as 0 instead of
                ' failing; the " " prefix used elsewhere works the same way, since Val skips
                ' leading spaces.
                NumSer = Val("" & rd("NumSerieId"))

                Monitoring.SessionState.Rating = Val("" & rd("qyBultosIng"))   'cantidad de bultos al ingreso
                Monitoring.SessionState.MachineName = "" & rd("MAQUINA")
                Monitoring.SessionState.ReceptionId = "" & rd("RecpID")
                ' The reception id and machine text are copied into ConnectionConfig, and the
                ' numeric IngId becomes its RetryCount.
                DeliveryConfig.ConnectionConfig.DatabaseName = Monitoring.SessionState.ReceptionId
                DeliveryConfig.ConnectionConfig.ApplicationName = Monitoring.SessionState.MachineName
                DeliveryConfig.ConnectionConfig.RetryCount = Val("" & rd("IngId"))
                ' VarId read as a number decides further down whether the lot date is checked
                ' against the server date.
                Monitoring.SessionState.FreshnessCheck = Val(" " & rd("VarId"))
                ' FECHA and the columns read after it are not in the SELECT above; a read that
                ' fails is skipped, so the line is still set below when the row was found.
                On Error Resume Next
                Monitoring.SessionState.LotDate = "" & rd("FECHA")
                Monitoring.SessionState.BprId = Val(" " & rd("BprId"))
                Monitoring.SessionState.SerialNumberId = Val(" " & rd("NumSerieId"))
                Monitoring.SessionState.NetKilos = Val("" & rd("KilosNeto"))
                Monitoring.SessionState.PokeCode = "" & rd("Poke")
                Monitoring.SessionState.PlantId = Val(" " & rd("PlantaId"))
                Monitoring.SessionState.AgencyId = Val(" " & rd("ImportacionId"))
                ' With no "" prefix, a null in this or the following directly assigned columns
                ' fails and is skipped, leaving the old value in place.
                Monitoring.SessionState.Weight = Val(rd("LoteCntPorBulto"))  'Cant de Bultos Prd
                Monitoring.SessionState.AccessLevel = rd("Calificacion")    'calificacion
                Monitoring.SessionState.Email = rd("Importacion")   'Importacion
                Monitoring.SessionState.Phone = rd("PelAno")

                Monitoring.SessionState.Count2 = rd("TIPO_ING")
                Monitoring.SessionState.OrderedKilos = Val(" " & rd("KilosPedido"))
                Accounting.PayCalculator.Total = Val("" & rd("EquipoId"))

                ' HologramAtReception is True only when the VENCE text is exactly "1".
                If qyDue = "1" Then
                    Monitoring.SessionState.HologramAtReception = True 'USADO ANTES HOLOGRAMA recepcion
                Else
                    Monitoring.SessionState.HologramAtReception = False 'USADO ANTES HOLOGRAMA recepcion
                End If

                ' oTrgLot becomes the line value in both branches; only IsFresh depends on whether
                ' NumSerieId is 1.
                If NumSer = 1 Then
                    Monitoring.SessionState.IsFresh = False
                    oTrgLot = oTrgVar
                Else
                    Monitoring.SessionState.IsFresh = True
                    oTrgLot = oTrgVar
                End If

                Monitoring.SessionState.PrintFlag = Val("" & rd("IMP"))
                Monitoring.SessionState.PunchMode = Val("" & rd("PUN"))
                Monitoring.SessionState.PrintDetail = Val("" & rd("IMP_DET"))
                'IMP_DET 4 = HOLOGRAMA
                If Monitoring.SessionState.PrintDetail = 4 Then
                    Monitoring.SessionState.HologramFrom = Val("" & rd("HOLO_DESDE"))
                    Monitoring.SessionState.HologramTo = Val("" & rd("HOLO_HASTA"))
                    Monitoring.SessionState.HologramLabel = Val("" & rd("HOLO_ETIQUE"))
                Else
                    Monitoring.SessionState.HologramFrom = 0
                    Monitoring.SessionState.HologramTo = 0
                End If

                Monitoring.SessionState.HumidityPercent = Val("" & rd("HUM"))

                Monitoring.SessionState.MatTotal = Val("" & rd("MAT_T"))
                Monitoring.SessionState.MatDetail = Val("" & rd("MAT_D"))
                Monitoring.SessionState.ResultId = Val("" & rd("ResultadoID"))
                Monitoring.SessionState.Index = Val("" & rd("RedondeoID"))
                Monitoring.SessionState.StandardId = Val("" & rd("EstandarID"))

                Dim NTh, NUn, NDe, NUnD, NCe, NUnC As Integer
                ' Remaps the standard id: 1 gives 100; 20 to 30 gives 300 plus the units digit (25
                ' gives 305, 30 gives 300); 3 to 19 and 101 to 199 give 200 plus the units digit
                ' (13 gives 203, 157 gives 207); values such as 0, 2 or 50 are left unchanged.
                Select Case Monitoring.SessionState.StandardId
                    Case 1
                        Monitoring.SessionState.StandardId = 100
                    Case 20 To 30
                        NTh = Int(Monitoring.SessionState.StandardId / 10)
                        NUn = Monitoring.SessionState.StandardId - (NTh * 10)
                        Monitoring.SessionState.StandardId = 300 + NUn
                    Case 3 To 19
                        NDe = Int(Monitoring.SessionState.StandardId / 10)
                        NUnD = Monitoring.SessionState.StandardId - (NDe * 10)
                        Monitoring.SessionState.StandardId = 200 + NUnD
                    Case 101 To 199
                        NCe = Int(Monitoring.SessionState.StandardId / 10)
                        NUnC = Monitoring.SessionState.StandardId - (NCe * 10)
                        Monitoring.SessionState.StandardId = 200 + NUnC
                End Select

                Dim i As Integer
                i = Val("" & rd("TIPO_DEV PUN"))

                If i = 1 Then
                    Monitoring.SessionState.ReturnPunch = False
                Else
                    Monitoring.SessionState.ReturnPunch = True
                End If

                Monitoring.SessionState.ReturnPunch = False

                Dim ToCmp As String
                ToCmp = ""


                ' Appending "RED" means a null EST still yields text; e.g. EST "0 12" gives "0
                ' 12RED", setting the flag to 1 and StandardResult to "12RED", while a null EST
                ' gives "RED" and the flag 0.
                ToCmp = rd("EST") & "RED"
                If Mid(ToCmp, 1, 1) = "0" Then
                    Monitoring.SessionState.StandardCodeFlag = 1
                Else
                    Monitoring.SessionState.StandardResult = ""
                    Monitoring.SessionState.StandardCodeFlag = 0
                End If
                If Mid(ToCmp, 1, 1) = "0" And Len(ToCmp) > 3 Then
                    Monitoring.SessionState.StandardResult = Mid(ToCmp, 2, Len(ToCmp) - 1).Trim
                Else
                End If

                Monitoring.SessionState.Category = rd("CAT")
                Monitoring.SessionState.Result = rd("RES")
                Monitoring.SessionState.CalibrationCode = Val("" & rd("CCAL"))
                ' A calibration code of 1 overrides the PrintFlag read from IMP.
                If Monitoring.SessionState.CalibrationCode = 1 Then Monitoring.SessionState.PrintFlag = 1

                Monitoring.SessionState.ReceptionSelection = Val("" & rd("CDFR"))

                Monitoring.SessionState.Frequency = rd("FRE")
                Monitoring.SessionState.UsageCode = Val("" & rd("USO"))
                Monitoring.SessionState.DcdfrCode = rd("DCDFR")
                Monitoring.SessionState.CohesionCode = Val("" & rd("DCOHES"))
                Monitoring.SessionState.Cohesion = rd("COHE")
                Monitoring.SessionState.Energy = rd("ENER")
                Monitoring.SessionState.CamCode = rd("CAM")
                Monitoring.SessionState.Duration = Val("" & rd("duracion"))
                Monitoring.SessionState.ReceptionComment = rd("RecpComentario")

                Monitoring.SessionState.HourText = rd("hora")
                Monitoring.SessionState.Mphc1 = Val("" & rd("MPHC1"))
                Monitoring.SessionState.Mphc2 = Val("" & rd("MPHC2"))
                Monitoring.SessionState.Mphc3 = Val("" & rd("MPHC3"))
                Monitoring.SessionState.OhText = rd("OH")
                Monitoring.SessionState.Dopm = rd("DOPM")
                Monitoring.SessionState.Doa = rd("DOA")
                Monitoring.SessionState.Dovh1 = rd("DOVH1")
                Monitoring.SessionState.Dovh2 = rd("DOVH2")
                Monitoring.SessionState.Dovh3 = rd("DOVH3")
                Monitoring.SessionState.HoursWorked = Val("" & rd("HORASTRABAJADAS"))
                Monitoring.SessionState.TapeId = Val("" & rd("CintaID"))
                Monitoring.SessionState.PalletsId = Val("" & rd("PaletasID"))
                Monitoring.SessionState.StaplerId = Val("" & rd("AbrochadoraID"))
                Monitoring.SessionState.Seller = rd("Vendedor")

                Monitoring.SessionState.EntryScale = rd("BasculaEntrada")
                Bootstrap.Initializer.SecondCount = rd("ENFID")

                Bootstrap.Initializer.StageId = rd("EtapaId")
                Monitoring.SessionState.Tpv = Val("" & rd("TPV"))
                Monitoring.SessionState.CertifiedLot = rd("LoteCertif")
                Monitoring.SessionState.EquipmentNumber = Val("" & rd("Equipo"))
                Monitoring.SessionState.LaminationEndTime = rd("HoraFinLaminar")
                Monitoring.SessionState.LaminationShiftId = Val("" & rd("TurnoLaminarID"))

                Dim frescura As Integer
                If Monitoring.SessionState.FreshnessCheck = 1 Then

                    ' Day difference from the server date to the lot date; with server date the
                    ' 10th and lot date the 8th it is -2, so the lot is marked not fresh. If
                    ' LotDate is blank the conversion fails, frescura stays 0 and IsFresh is
                    ' unchanged, and this check can only clear IsFresh, never set it.
                    frescura = DateDiff("d", FechaSQL, Monitoring.SessionState.LotDate)
                    If frescura < 0 Then Monitoring.SessionState.IsFresh = False ' no fresco
                End If


                Monitoring.SessionState.ConaferMode = Val("" & rd("Conafer"))
                Monitoring.SessionState.GrossWeightConditioned = Val("" & rd("PesoBrutoAcond"))
                Monitoring.SessionState.GrossWeightTapes = Val("" & rd("PesoBrutoCintas"))
                Monitoring.SessionState.NetWeight = Val("" & rd("PesoNeto"))
                Monitoring.SessionState.InternalNetWeight = Val("" & rd("IntPesoNeto"))
                Monitoring.SessionState.NetWeightConditioned = Val("" & rd("PesoNetoAcond"))
                ' A zero internal net weight falls back to the conditioned net weight read just
                ' above.
                If Monitoring.SessionState.InternalNetWeight = 0 Then
                    Monitoring.SessionState.InternalNetWeight = Monitoring.SessionState.NetWeightConditioned
                End If

                DeliveryConfig.ConnectionConfig.CurrentIndex = Val("" & rd("Taricaacond"))
                Monitoring.SessionState.TapeTare = Val("" & rd("TaricaCintas"))
                Monitoring.SessionState.Height = Val("" & rd("TaraBultos"))
                Monitoring.SessionState.BoxTare = Val("" & rd("TaraCajas"))
                Monitoring.SessionState.MaterialTare = Val("" & rd("TaraMaterial"))
                Monitoring.SessionState.RemainingTapeTare = Val("" & rd("RestoTaraCinta"))
                Monitoring.SessionState.RemainingTapesTare = Val("" & rd("RestoTaraCintas"))
                Monitoring.SessionState.StowageCount = Val("" & rd("Estibas"))

                Dim IdExtBulto As String = rd("IdExtBulto")

                ' Text that does not parse as a Single leaves the factor at 1.
                If Single.TryParse(IdExtBulto, Monitoring.SessionState.ExternalBundleFactor) Then
                Else
                    Monitoring.SessionState.ExternalBundleFactor = 1
                End If

                Monitoring.SessionState.ExternalSequence = 0
                Dim IdCumExterno As String = ""
                IdCumExterno = rd("IdCumExterno")
                Dim IdCumExterno_Longitud_Secuencia As String = ""
                CtrlOk = False
                CtrlOk = TryExtractBetween(IdCumExterno, "CumExtID", "CumRnm", IdCumExterno_Longitud_Secuencia)
                ' Val reads the fixed digit prefix followed by whatever TryExtractBetween placed
                ' in the output variable, stopping at the first character that cannot be part of a
                ' number.
                Monitoring.SessionState.ExternalSequence = Val("49541" & IdCumExterno_Longitud_Secuencia)

            End If

            ' Turns error handling off before closing, so the reader is closed once on both the
            ' found and not-found paths.
            On Error GoTo 0
            DataAccess.Connections.SqlConnections.Database.CloseReader(Cnn, rd)


            ' Cleared before the optional lookup, so they stay blank when Duration is 2 or less or
            ' no event row matches.
            Monitoring.SessionState.EventVariation = ""
            Monitoring.SessionState.EventName = ""

            ' Duration comes from the duracion column, so with no main row it is 0 and this lookup
            ' is skipped.
            If Monitoring.SessionState.Duration > 2 Then
                ' Errors during this second lookup are skipped rather than sent to CerrarLector,
                ' since that handler was switched off above.
                On Error Resume Next
                Sql1 = ""
                ' ConaferMode 2 reads the POS_GRAC_E table with its DESDE lower bound; any other
                ' mode reads NC_DETAIL with H_I as the lower bound.
                If Monitoring.SessionState.ConaferMode = 2 Then
                    Sql1 = "SELECT TOP 1 *, Tabla66.Descripcion as Cual FROM POS_GRAC_E INNER JOIN Tabla66 on POS_GRAC_E.VarID=Tabla66.Tabla66 WHERE EVENTID > '0' AND DESDE<'"
                Else
                    Sql1 = "SELECT TOP 1 *, Tabla67.Descripcion as Cual FROM NC_DETAIL INNER JOIN Tabla67 on NC_DETAIL.VarID=Tabla67.Tabla67 WHERE EVENTID > '0' AND H_I<'"
                End If
                ' Picks a row whose range holds the result id: the lower bound strictly below it
                ' and HASTA at or above it, both compared against the quoted id, e.g. '15'.
                Sql1 = Sql1 & CStr(Monitoring.SessionState.ResultId) & "' and HASTA>='" & CStr(Monitoring.SessionState.ResultId) & "'"
                DataAccess.Connections.SqlConnections.Database.GetReader(Cnn, Sql1, rd)
                ' With no match the reader is closed and the sub ends, leaving Category as the
                ' main row set it.
                If rd.Read = False Then
                    DataAccess.Connections.SqlConnections.Database.CloseReader(Cnn, rd)
                    Exit Sub
                End If
                ' A matching event row replaces Category from the main row, while its RES goes to
                ' EventResult and the earlier Result is kept.
                Monitoring.SessionState.Category = rd("CAT")
                Monitoring.SessionState.EventResult = rd("RES")
                Monitoring.SessionState.EventVariation = rd("VAR")
                Monitoring.SessionState.EventName = rd("Cual")
                DataAccess.Connections.SqlConnections.Database.CloseReader(Cnn, rd)

            End If
            ' Ends the normal path so it never falls through into the CerrarLector block below.
            Exit Sub

CerrarLector:
            ' The exception is captured before CloseReader runs, so the error that is rethrown is
            ' the one raised while reading.
            Dim errorLector As Exception = Err.GetException()
            DataAccess.Connections.SqlConnections.Database.CloseReader(Cnn, rd)
            Throw errorLector

        End Sub

    End Module
End Namespace
