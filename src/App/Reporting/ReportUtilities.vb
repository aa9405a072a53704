Option Strict Off
Option Explicit On
Imports StringTable.StringTable

Namespace App.Reporting
Module ReportUtilities
    Public StartedAt As Date
    Public HeaderText As String = ""
    Public FooterText As String = ""
    Public TitleText As String = ""
    Public SubtitleText As String = ""
    Public CaptionText As String = ""
    Public TooltipText As String = ""
    Public MessagePrefix As String = ""
    Public MessageSuffix As String = ""
    Public ErrorPrefix As String = ""
    Public ErrorSuffix As String = ""
    Public WarningText As String = ""
    Public InfoText As String = ""
    Public StatusText As String = ""
    Public ResultText As String = ""
    Public OutputText As String = ""
    Public ByteCount As Long = 0
    Public InputText As String = ""
    Public RowCount As Integer = 0
    Public ColumnCount As Integer = 0
    Public UserName As String = ""
    Public Passphrase As String = ""
    Public IsBusy As Boolean = False
    Public LastSyncTime As Date
    Public ServerName As String = ""
    Public DatabaseName As String = ""
    Public ConnectionTag As String = ""
    Public SourceFolder As String = ""
    Public KakaoOrderSource As String = ""
    Public KakaoRoadAddress As String = ""
    Public KakaoLotAddress As String = ""
    Public ImportPath As String = ""
    Public KakaoCoordinateX As String = ""
    Public KakaoCoordinateY As String = ""
    Public CustomerCode As String = ""
    Public CustomerName As String = ""
    Public KakaoSlipNumber As String = ""
    Public ProductName As String = ""
    Public CategoryName As String = ""
    Public KakaoStorePhone As Long = 0
    Public KakaoOrderKind As String = ""
    Public ItemCount As Integer = 0
    Public MaxRetries As Integer = 0
    Public CurrencyCode As String = ""
    Public CurrencySymbol As String = ""
    Public IsRunning As Boolean = False
    Public IsVisible As Boolean = False
    Public LocaleName As String = ""
    Public IndentWidth As Integer = 40
    Public PageIndex As Integer = 0
    Public LastRunTime As Date
    Public StartLabel As String = ""
    Public EndLabel As String = ""
    Public GroupName As String = ""
    Public SortOrder As String = ""
    Public FilterText As String = ""
    Public SearchText As String = ""
    Public TemplateText As String = ""
    Public CommentText As String = ""
    Public NoteText As String = ""
    Public ContactEmail As String = ""
    Public ContactPhone As String = ""
    Public AddressLine As String = ""
    Public CityName As String = ""
    Public PostalCode As String = ""
    Public CountryName As String = ""
    Public ElapsedTicks As Long = 0
    Public SupplierName As String = ""
    Public RetryCount As Integer = 0
    Public LineCount As Integer = 0
    Public BrandName As String = ""
    Public IsConnected As Boolean = False
    Public ModelNumber As String = ""
    Public IsValid As Boolean = False
    Public PageSize As Integer = 0
    Public SerialNumber As String = ""
    Public IsDirty As Boolean = False
    Public BarcodeValue As String = ""
    Public TotalCount As Integer = 0

    Public Sub AppendWithDefaultColors(ByRef box As System.Windows.Forms.RichTextBox, ByVal text As String)
        AppendColored(box, text, box.ForeColor, box.BackColor)
    End Sub

    Public Sub AppendColored(ByRef box As System.Windows.Forms.RichTextBox, ByVal text As String, ByVal foreColor As System.Drawing.Color, ByVal backColor As System.Drawing.Color)
        Dim start As Integer
        Dim savedBackColor As System.Drawing.Color

        Try
            If box.Text.Length > 15000 Then box.ResetText()

            start = box.Text.Length
            box.AppendText(text)

            box.SelectionStart = start
            box.SelectionLength = text.Length

            If box.ForeColor <> foreColor Then box.SelectionColor = foreColor
            If box.BackColor <> backColor Then box.SelectionBackColor = backColor

            box.SelectionStart = 0
            box.ScrollToCaret()

            If box.ReadOnly = False Then
                savedBackColor = box.BackColor
                box.ReadOnly = True
                box.BackColor = savedBackColor
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(GetString(676540) & ex.Message, GetString(676580))
        End Try
    End Sub

    Public Sub RenderMultiplicationTable(ByRef box As System.Windows.Forms.RichTextBox, ByVal source As String)
        Dim rowIndex, colIndex, quantity, itemName, prefix, total, price As String
        Dim summary As String = ""
        Dim i, j, k As Integer
        box.Text = ""

        box.SuspendLayout()

        Try
            For i = 1 To 999 ' Выводим и считаем таблицу умножения
                rowIndex = i.ToString.Trim
                itemName = ApplicationExit.ValueConverter.ExtractValue(source, GetString(676588) & rowIndex)
                If itemName.Equals("") Then Exit For
                quantity = ApplicationExit.ValueConverter.ExtractValue(source, GetString(676608) & rowIndex)
                price = ApplicationExit.ValueConverter.ExtractValue(source, GetString(676632) & rowIndex)
                Dim product As Long = Long.Parse(price) * Long.Parse(quantity)
                total = product.ToString
                If Not summary.Equals("") Then AppendWithDefaultColors(box, GetString(676662))
                AppendWithDefaultColors(box, itemName & GetString(676670) & quantity & GetString(676676))
                If Not total.Equals(GetString(676682)) Then
                    AppendWithDefaultColors(box, GetString(676688)) : AppendColored(box, total, System.Drawing.Color.Blue, System.Drawing.Color.White) : AppendWithDefaultColors(box, GetString(676694))
                End If
                For j = 1 To 999
                    colIndex = j.ToString.Trim
                    itemName = ApplicationExit.ValueConverter.ExtractValue(source, GetString(676700) & rowIndex & GetString(676720) & colIndex)
                    If itemName.Equals("") Then Exit For
                    quantity = ApplicationExit.ValueConverter.ExtractValue(source, GetString(676730) & rowIndex & GetString(676754) & colIndex)
                    price = ApplicationExit.ValueConverter.ExtractValue(source, GetString(676764) & rowIndex & GetString(676794) & colIndex)
                    product = Long.Parse(price) * Long.Parse(quantity)
                    total = product.ToString
                    If Not summary.Equals("") Then AppendWithDefaultColors(box, GetString(676804))
                    AppendWithDefaultColors(box, GetString(676812) & itemName & GetString(676824) & quantity & GetString(676830))
                    If Not total.Equals(GetString(676836)) Then
                        AppendWithDefaultColors(box, GetString(676842)) : AppendColored(box, total, System.Drawing.Color.Blue, System.Drawing.Color.White) : AppendWithDefaultColors(box, GetString(676848))
                    End If
                Next
                summary &= GetString(676854) & itemName & GetString(676870) & quantity & GetString(676878) & total
            Next
            For k = 1 To 999
                rowIndex = k.ToString.Trim
                itemName = ApplicationExit.ValueConverter.ExtractValue(source, GetString(676886) & rowIndex)
                prefix = ApplicationExit.ValueConverter.ExtractValue(source, GetString(676914) & rowIndex)
                quantity = GetString(676954)
                price = ApplicationExit.ValueConverter.ExtractValue(source, GetString(676960) & rowIndex)
                total = price
                If itemName.Equals("") Then Exit For
                If Not prefix.Equals("") Then prefix = GetString(676998) & prefix & GetString(677004)
                If Not summary.Equals("") Then AppendWithDefaultColors(box, GetString(677010))
                AppendColored(box, prefix & itemName & GetString(677018) & quantity & GetString(677024) & total & GetString(677032), System.Drawing.Color.Black, System.Drawing.Color.Yellow)
                summary &= GetString(677038) & prefix & itemName & GetString(677046) & quantity & GetString(677054) & total
            Next
            itemName = GetString(677062) : quantity = GetString(677072) : price = ApplicationExit.ValueConverter.ExtractValue(source, GetString(677078)) : total = price
            If Not price.Equals("") Then
                If Not summary.Equals("") Then AppendWithDefaultColors(box, GetString(677104))
                AppendColored(box, itemName & GetString(677112) & total & GetString(677118), System.Drawing.Color.Brown, System.Drawing.Color.White)
                summary &= GetString(677124) & itemName & GetString(677132) & quantity & GetString(677140) & total
            End If
            If summary.Length > 2 Then summary = summary.Substring(2)

        Catch ex As Exception
        End Try
        box.ResumeLayout()
    End Sub

    Public Sub RenderTextTable(ByRef box As System.Windows.Forms.RichTextBox, ByVal source As String)
        Dim rowIndex, itemName, prefix, unit, total, rawValue As String
        Dim summary As String = ""
        Dim i As Integer
        box.Text = ""

        box.SuspendLayout()

        Try
            For i = 1 To 999 : rowIndex = i.ToString.Trim
                itemName = ApplicationExit.ValueConverter.ExtractValue(source, GetString(677148) & rowIndex)
                prefix = ApplicationExit.ValueConverter.ExtractValue(source, GetString(677176) & rowIndex)
                If Not prefix.Equals("") Then prefix = GetString(677216) & prefix & GetString(677222)
                unit = GetString(677228)
                rawValue = ApplicationExit.ValueConverter.ExtractValue(source, GetString(677234) & rowIndex)
                total = rawValue
                If itemName.Equals("") Then Exit For
                If Not summary.Equals("") Then AppendColored(box, GetString(677272), System.Drawing.Color.Black, System.Drawing.Color.Yellow)
                AppendColored(box, (prefix & itemName).Replace(GetString(677278), "") & GetString(677284) & unit & GetString(677290) & total & GetString(677296), System.Drawing.Color.Black, System.Drawing.Color.Yellow)
                summary &= GetString(677302) & prefix & itemName & GetString(677310) & unit & GetString(677318) & total
            Next
            itemName = GetString(677326) : unit = GetString(677336) : rawValue = ApplicationExit.ValueConverter.ExtractValue(source, GetString(677342)) : total = rawValue
            If Not rawValue.Equals("") Then
                If Not summary.Equals("") Then AppendColored(box, GetString(677368), System.Drawing.Color.Brown, System.Drawing.Color.White)
                AppendColored(box, itemName & GetString(677374) & total & GetString(677380), System.Drawing.Color.Brown, System.Drawing.Color.White)
                summary &= GetString(677386) & itemName & GetString(677394) & unit & GetString(677402) & total
            End If
            If summary.Length > 2 Then summary = summary.Substring(2)

        Catch ex As Exception
        End Try
        box.ResumeLayout()
    End Sub

    Public Sub LoadFirstRow(ByVal objectId As String, ByRef objectKind As Integer, ByRef objectName As String, ByRef objectType As String)
        ' Вытаскиваем объект и его тип (объекты модуля)
        Dim reader As Data.SqlClient.SqlDataReader = Nothing : Dim conn As New Data.SqlClient.SqlConnection

        Dim sql As String = GetString(677410)
        sql &= GetString(677522) & Replace(objectId, "'", "''") & GetString(677562)
        Try
            DataAccess.Connections.SqlConnections.Database.GetReader(conn, sql, reader)
            Do While reader.Read
                objectName = reader.Item(GetString(677574))
                objectType = reader.Item(GetString(677584))
                objectKind = reader.Item(GetString(677600))
                Exit Do
            Loop
            DataAccess.Connections.SqlConnections.Database.CloseReader(conn, reader)
        Catch ex As Exception
            DataAccess.Connections.SqlConnections.Database.CloseReader(conn, reader)
            DataAccess.SettingsLoader.WriteErrorLog(GetString(677614), GetString(677628), Monitoring.SessionState.Title, Monitoring.SessionState.UserName, 0, GetString(677662))
        End Try
    End Sub

    Public Sub QueryScalarValue(ByRef result As String, ByVal tableName As String, ByVal columnName As String, ByVal recordId As Long)
        Dim sql As String = GetString(677676)
        sql &= GetString(677810) & Replace(tableName, "'", "''") & GetString(677848) & Replace(columnName, "'", "''") & GetString(677878) & recordId & GetString(677912)
        result = DataAccess.Connections.SqlConnections.Database.GetOneValue(sql)
    End Sub

    Public Sub WriteErrorLog(ByVal message As String, ByVal errorCode As Integer)
        Monitoring.SessionState.queryText = ""
        Monitoring.SessionState.queryText &= GetString(677954)
        Monitoring.SessionState.queryText &= GetString(678010)
        Monitoring.SessionState.queryText &= GetString(678084)
        Monitoring.SessionState.queryText &= GetString(678110) & Replace(Monitoring.SessionState.UserName, "'", "''") & GetString(678116)
        Monitoring.SessionState.queryText &= GetString(678124) & Replace(Monitoring.SessionState.Title, "'", "''") & GetString(678130)
        Monitoring.SessionState.queryText &= GetString(678138) & Replace(message, "'", "''") & GetString(678144)
        Monitoring.SessionState.queryText &= GetString(678152) & errorCode & GetString(678158)
        Monitoring.SessionState.queryText &= GetString(678166) & Monitoring.SessionState.SessionId & GetString(678172)
        Monitoring.SessionState.queryText &= GetString(678180)

        DataAccess.Connections.SqlConnections.Database.ExecuteSQL(Monitoring.SessionState.queryText)

        Monitoring.SessionState.queryText = GetString(678186) & Replace(message, "'", "''") & GetString(678336)
        Monitoring.SessionState.queryText &= GetString(678358)

        DataAccess.Connections.SqlConnections.Database.ExecuteSQL(Monitoring.SessionState.queryText)
    End Sub
End Module
End Namespace
