' Reads, cleans and writes rows of the FMT article table through one set of module-level fields
' that the methods share. FindPrice and FetchRecord each load one row into those fields,
' NormalizeInput tidies BatchName, CustomerCode and Label, and CommitRecord or SubmitRecord write
' the fields back as an UPDATE or an INSERT. Each field's meaning depends on which loader filled
' it, so callers must know which method ran last. Every SQL text is built by concatenation, with
' each value passed through TextoSql.
Imports System.Data.SqlClient

Namespace DataAccess
    Partial Module SettingsLoader

        ''' <summary>
        ''' Looks up one active row (FMT024 = '1') by code plus copago, with hyphens removed, or
        ''' else by the incoming CUM. On a hit it fills the module fields and the ByRef outputs and
        ''' sets Existe to 1. On a miss Existe and the outputs keep the caller's values. A Nothing
        ''' CUM throws at the Trim below, outside the Try.
        ''' </summary>
        Public Sub FindPrice(ByVal Código As String, ByVal Copago As String, ByRef CUM As String, ByRef NombreArtículo As String, ByRef Precio As String, ByRef Existe As Integer)

            Dim Sql, SqlTemp As String
            Sql = ""

            Dim cn As New SqlConnection
            Dim rd As SqlDataReader = Nothing

            ' BatchName is held across ResetState2 so its value survives that call.
            SqlTemp = BatchName
            ResetState2()
            BatchName = SqlTemp

            Sql = "SELECT TOP 1 "
            ' Temporal is the price with IVA added, for example FMT014 = 1000 and FMT034 = 19 give
            ' 1000 × 1.19 = 1190.
            Sql = Sql & "LTRIM(RTRIM(FMT002)) as Cum, LTRIM(RTRIM(FMT003)) as NombreArtículo, FMT014 as Precio, FMT034 as IVA, LTRIM(RTRIM(FMT060)) as CUP3047, FMT014*(1+(FMT034/100)) as Temporal "
            Sql = Sql & "FROM FMT WITH (nolock) "
            Sql = Sql & "WHERE FMT024 = '1' "
            Sql = Sql & "AND ((FMT002='" & TextoSql(Código.Replace("-", "")) & "' AND FMT023 = '" & TextoSql(Copago.Replace("-", "")) & "') "
            Sql = Sql & "OR (FMT002='" & TextoSql(Código.Replace("-", "").Trim) & "' AND FMT023 = '" & TextoSql(Copago.Replace("-", "").Trim) & "') "
            Sql = Sql & "OR (FMT002='" & TextoSql(Código.Replace("-", "").Trim) & "' AND FMT023 = '" & TextoSql(Copago.Replace("-", "").Trim) & "') "
            ' This fallback matches the CUM the caller passed in, and that same variable is
            ' overwritten on a hit.
            Sql = Sql & "OR FMT002='" & TextoSql(CUM.Trim) & "') "

            Try
                DataAccess.Connections.SqlConnections.DbConnection1.GetReader(cn, Sql, rd)
                If rd.Read Then
                    IsEnabled = True
                    ErrorText = rd.Item("Cum")
                    CUM = ErrorText
                    SecondaryKey = rd.Item("NombreArtículo")
                    NombreArtículo = SecondaryKey
                    ClientName = rd.Item("Precio")
                    Precio = ClientName
                    ClientEmail = rd.Item("IVA")
                    CustomerCode = rd.Item("CUP3047")
                    ' Prefixing "" before Val turns a DBNull into "" and so into 0.
                    ElapsedTicks = Val("" & rd.Item("Temporal"))
                    Existe = 1
                End If

                DataAccess.Connections.SqlConnections.DbConnection1.CloseReader(cn, rd)
            Catch ex As Exception
                DataAccess.Connections.SqlConnections.DbConnection1.CloseReader(cn, rd)
                WriteErrorLog("SettingsLoader", "FindPrice", Monitoring.SessionState.Title, Monitoring.SessionState.UserName, 0, "Error en la base de datos al consultar si existe el precio determinado en la resolución 3047")
            End Try
        End Sub

        ''' <summary>
        ''' Cuts BatchName at the earliest of several SQL keywords, strips single quotes and
        ''' rebuilds Label. On Error Resume Next lets any failing step, such as Trim on a Nothing
        ''' field, be skipped while the rest still run.
        ''' </summary>
        Public Sub NormalizeInput()
            Dim Texto, Parte As String
            Dim n, Pos As Integer
            Dim Bandera As Boolean

            Texto = BatchName
            On Error Resume Next
            If Texto.Trim = "" Then Exit Sub
            Parte = ""
            n = Texto.Length
            Pos = n
            Bandera = False

            Parte = " ON "
            ' IndexOf is case-sensitive, so lowercase keywords are not found. Each block keeps the
            ' smallest position found so far in n.
            Pos = BatchName.IndexOf(Parte)
            If Pos < n And Pos <> -1 Then
                n = Pos
                Bandera = True
            End If

            Parte = " AS "
            Pos = BatchName.IndexOf(Parte)
            If Pos < n And Pos <> -1 Then
                n = Pos
                Bandera = True
            End If

            Parte = " OR "
            Pos = BatchName.IndexOf(Parte)
            If Pos < n And Pos <> -1 Then
                n = Pos
                Bandera = True
            End If

            Parte = "GROUP BY"
            Pos = BatchName.IndexOf(Parte)
            If Pos < n And Pos <> -1 Then
                n = Pos
                Bandera = True
            End If

            Parte = "ORDER BY"
            Pos = BatchName.IndexOf(Parte)
            If Pos < n And Pos <> -1 Then
                n = Pos
                Bandera = True
            End If

            Parte = "UNION"
            Pos = BatchName.IndexOf(Parte)
            If Pos < n And Pos <> -1 Then
                n = Pos
                Bandera = True
            End If

            Parte = " INTO "
            Pos = BatchName.IndexOf(Parte)
            If Pos < n And Pos <> -1 Then
                n = Pos
                Bandera = True
            End If

            Parte = " TOP "
            Pos = BatchName.IndexOf(Parte)
            If Pos < n And Pos <> -1 Then
                n = Pos
                Bandera = True
            End If

            ' The cut is made only when the keyword starts after index 5. "ABC123 ORDER BY X"
            ' gives n = 7 and becomes "ABC123", while "AB OR C" gives n = 2 and is left whole.
            If Bandera And n > 5 Then
                Texto = Mid(Texto, 1, n).Trim
            End If

            BatchName = Texto.Replace("'", "").Trim
            CustomerCode = CustomerCode.Replace("'", "").Trim

            If ClientName.Trim <> "" Then
                ' Removes the "Q.<ClientName>," fragment and then the CustomerCode text from
                ' Label.
                Label = Label.Replace("Q." & ClientName.Trim & ",", "").Trim
            End If

            If CustomerCode.Trim <> "" Then
                Label = Label.Replace(CustomerCode, "").Trim
            End If

            ' Appends a comma, then keeps at most 90 characters: "X1" becomes "X1,", and a
            ' 95-character Label loses its comma and last 5 characters.
            Label = Mid(Label & ",", 1, 90).Trim
        End Sub

        ''' <summary>
        ''' Clears the shared fields, then loads the row whose FMT002 equals BatchName. IsEnabled
        ''' stays False on a miss or an error, which is how callers can tell. Region is cleared here
        ''' and never refilled.
        ''' </summary>
        Public Sub FetchRecord()
            Dim cn As New SqlConnection
            Dim rd As SqlDataReader = Nothing
            Dim Sql As String = ""

            IsEnabled = False
            ErrorText = ""
            SecondaryKey = ""
            ClientName = ""
            ClientEmail = ""
            CustomerCode = ""
            ElapsedTicks = 0
            Region = ""
            Label = ""

            Sql = "SELECT TOP 1 "
            Sql = Sql & "LTRIM(RTRIM(FMT002)) as Cum, LTRIM(RTRIM(FMT003)) as Nombre, LTRIM(RTRIM(FMT007)) as Presentación, "
            ' Column mapping here differs from FindPrice: ClientName holds the presentation,
            ' ClientEmail the complexity level, CustomerCode the mandatory-lot flag and Label the
            ' Cip90 value.
            Sql = Sql & "LTRIM(RTRIM(FMT013)) as NivelDeComplejidad, LTRIM(RTRIM(FMT084)) as LoteObligatorio, LTRIM(RTRIM(FMT068)) as Cip90, LTRIM(RTRIM(FMT014)*(1+(FMT034/100))) as Temporal "
            Sql = Sql & "FROM FMT WITH (nolock) "
            Sql = Sql & "WHERE FMT002='" & TextoSql(BatchName) & "' "

            Try
                DataAccess.Connections.SqlConnections.DbConnection1.GetReader(cn, Sql, rd)
                If rd.Read Then
                    IsEnabled = True
                    ErrorText = rd.Item("Cum")
                    SecondaryKey = rd.Item("Nombre")
                    ClientName = rd.Item("Presentación")
                    ClientEmail = rd.Item("NivelDeComplejidad")
                    CustomerCode = rd.Item("LoteObligatorio")
                    Label = rd.Item("Cip90")
                    ElapsedTicks = Val("" & rd.Item("Temporal"))
                End If

                DataAccess.Connections.SqlConnections.DbConnection1.CloseReader(cn, rd)
            Catch ex As Exception
                DataAccess.Connections.SqlConnections.DbConnection1.CloseReader(cn, rd)
                WriteErrorLog("SettingsLoader", "FetchRecord", Monitoring.SessionState.Title, Monitoring.SessionState.UserName, 0, "Error en la base de datos al consultar si la Resolución 3047 existe")
            End Try
        End Sub

        ''' <summary>
        ''' Snapshots the fields and writes them back unchanged, except that Label is cut to 90
        ''' characters with a trailing comma. It then updates the matching FMT row.
        ''' </summary>
        Public Sub CommitRecord()
            Dim Sql As String = ""
            Dim Opcion As Integer = 0

            Dim BanderaTemp As Boolean
            Dim TempBatchName, TempErrorText, TempSecondaryKey, TempCUP3047, TempMedicamento, TempPresentación, TempNivelDeComplejidad, TempLoteObligatorio, TempPiccDeArticulo As String
            Dim TempElapsedTicks As Long

            BanderaTemp = IsEnabled
            TempBatchName = BatchName
            TempErrorText = ErrorText
            TempSecondaryKey = SecondaryKey
            TempCUP3047 = Label
            TempMedicamento = ClientName
            TempPresentación = ClientEmail
            TempNivelDeComplejidad = CustomerCode
            TempLoteObligatorio = Region
            TempPiccDeArticulo = Note
            TempElapsedTicks = ElapsedTicks

            ' Opcion is 0 here, so the Else branch is the one that runs.
            If Opcion = 1 Then
            Else

                ' The update runs only when ErrorText holds a code.
                If ErrorText.Trim = "" Then Exit Sub

                IsEnabled = BanderaTemp
                BatchName = TempBatchName
                ErrorText = TempErrorText
                SecondaryKey = TempSecondaryKey
                Label = Mid(TempCUP3047 & ",", 1, 90).Trim
                ClientName = TempMedicamento
                ClientEmail = TempPresentación
                CustomerCode = TempNivelDeComplejidad
                Region = TempLoteObligatorio
                Note = TempPiccDeArticulo

                Sql = "UPDATE FMT "
                Sql = Sql & "SET FMT068='" & TextoSql(BatchName) & "', "
                Sql = Sql & "FMT007='" & TextoSql(ClientName) & "', "
                Sql = Sql & "FMT013='" & TextoSql(ClientEmail) & "', "
                Sql = Sql & "FMT060='" & TextoSql(Label) & "', "
                Sql = Sql & "FMT081='" & TextoSql(CustomerCode) & "' "
                Sql = Sql & "WHERE FMT002='" & TextoSql(ErrorText) & "' "
                Sql = Sql & "AND FMT003='" & TextoSql(SecondaryKey) & "' "
                ' The row must also match Region and Note and the session's title, company and
                ' user. Because FetchRecord clears Region, the caller has to set it, or the UPDATE
                ' matches rows with an empty FMT084.
                Sql = Sql & "AND FMT084='" & TextoSql(Region) & "' "
                Sql = Sql & "AND FMT085='" & TextoSql(Note) & "' "
                Sql = Sql & "AND FMT001='" & TextoSql(Monitoring.SessionState.Title) & "' "
                Sql = Sql & "AND FMT004='" & TextoSql(Monitoring.SessionState.CompanyId) & "' "
                Sql = Sql & "AND FMT024 = '1' "
                Sql = Sql & "AND FMT086='" & TextoSql(Monitoring.SessionState.UserName) & "' "

                ' A return of -1 from ExecuteSQL is treated as failure, and any other count as
                ' success, including 0 rows.
                If DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(Sql) <> -1 Then
                Else
                    MsgBox("No se pudo actualizar la información del artículo determinado en la tabla FMT (Maestro de Artículos).", MsgBoxStyle.Critical)
                End If
            End If
        End Sub

        'Añadir el artículo a la tabla FMT
        Public Sub SubmitRecord()
            ' Inserts a new active row from the shared fields. Nothing is inserted when ErrorText,
            ' the article code, is blank.
            Dim Sql As String = ""

            If ErrorText.Trim = "" Then Exit Sub

            Sql = "INSERT INTO FMT (FMT068,FMT007,FMT013,FMT060,FMT081,FMT002,FMT003,FMT004,FMT024,FMT084,FMT023,FMT014) "
            Sql = Sql & "VALUES ('" & TextoSql(BatchName) & "', "
            Sql = Sql & "'" & TextoSql(ClientName) & "', "
            Sql = Sql & "'" & TextoSql(ClientEmail) & "', "
            Sql = Sql & "'" & TextoSql(Label) & "', "
            Sql = Sql & "'" & TextoSql(CustomerCode) & "', "
            Sql = Sql & "'" & TextoSql(ErrorText) & "', "
            Sql = Sql & "'" & TextoSql(SecondaryKey) & "', "
            Sql = Sql & "'" & TextoSql(Monitoring.SessionState.CompanyId) & "', "
            ' FMT024 and FMT023 are both written as '1'.
            Sql = Sql & "'1', "
            Sql = Sql & "'" & TextoSql(Region) & "', "
            Sql = Sql & "'1', "
            ' The price column receives ElapsedTicks, the value FindPrice or FetchRecord took from
            ' Temporal.
            Sql = Sql & "'" & CStr(ElapsedTicks) & "')"

            If DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(Sql) <> -1 Then
            Else
                MsgBox("Error al adicionar el artículo determinado en la tabla FMT (Maestro de Artículos).", MsgBoxStyle.Critical)
            End If
        End Sub

        ''' <summary>
        ''' Turns Nothing into "" and doubles each single quote so the value fits inside a quoted
        ''' SQL literal, for example O'Neil becomes O''Neil.
        ''' </summary>
        Private Function TextoSql(ByVal Valor As String) As String
            Return ("" & Valor).Replace("'", "''")
        End Function

    End Module
End Namespace
