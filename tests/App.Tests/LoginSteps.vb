Imports System.Data.SqlClient
Imports LANVOLOR

''' <summary>
''' Logs in the way a user does, so a test can start from the main order screen as the login
''' creates and shows it (its default instance), with SessionState filled by the login's own code.
'''
'''     Dim main = LoginSteps.LogIn("300", "3001", "3001pw")
'''
''' inserts the rows a login needs for store "300" (its title, SessionState.Title after the login)
''' with store id "3001" and password "3001pw", opens the login screen as the program's start does,
''' types the id and password, presses the confirm button and returns the main screen the login
''' showed. Use your own store title and id so your rows stay yours; as in the README's store they
''' are numbers, which the main screen's balance read compares unquoted. Message boxes opened on the way
''' are closed; Answered does the same around any step of yours and returns their texts. Call it in
''' a test of the collection "program" (the stand-ins must run), inside UiThread.Run.
''' </summary>
Public Module LoginSteps

    Public Const ConnectionString As String = "Data Source=127.0.0.1,1433;User ID=sa;Password="

    Private ReadOnly Inserted As New HashSet(Of String)

    ''' <summary>
    ''' The two rows the login's password check (DataAccess.SettingsLoader.LoadSettings) joins: the
    ''' store line of HOJ_DIST_C, whose IngId becomes SessionState.Title, and the HDR_PUAL row with
    ''' the store id (NUMID), its password (LINEA), the expiry text (VENCE, read as it is) and the
    ''' access level for the MDI menu (Calificacion).
    ''' </summary>
    Public Sub InsertStore(title As String, id As String, password As String, Optional level As String = "")
        Execute("INSERT INTO HOJ_DIST_C (QyBultosIng, IngId, VarId, FchPrd, AlmacenId) VALUES ('1', @p0, '0', '20250101', @p1)", title, id)
        Execute("INSERT INTO HDR_PUAL (BULTOS, ING_ID, VAR_ID, FCH_INGR, RECPID, NUMID, LINEA, VENCE, NumSerieId, Calificacion) " &
                "VALUES ('1', @p0, '0', '20250101', @p1, @p1, @p2, '2099-12-31', '0', @p3)", title, id, password, level)
        Inserted.Add(id)
    End Sub

    ''' <summary>
    ''' Inserts the store (once per id) and logs in with it; returns the main screen the login made
    ''' (a new one: an earlier default instance is disposed first). The screen's one-second timer
    ''' (RefreshTimer5) is stopped: from 08:10 on, each of its first ticks shows the settings write's
    ''' error box (see the README), which would stand among the boxes a test lists at that hour.
    ''' </summary>
    Public Function LogIn(title As String, id As String, password As String) As frm_E상점주문지도포함_POS
        If Not Inserted.Contains(id) Then InsertStore(title, id, password)
        Global.My.MyProject.Forms.frm_E상점주문지도포함_POS = Nothing
        Dim screen = OpenLogin()
        Answered(Sub() Confirm(screen, id, password))
        Global.My.MyProject.Forms.frm_E상점주문지도포함_POS.RefreshTimer5.Stop()
        Return Global.My.MyProject.Forms.frm_E상점주문지도포함_POS
    End Function

    ''' <summary>The login screen as the program's start shows it: a new default instance, loaded.</summary>
    Public Function OpenLogin() As Frm_0_암호입력_상점
        ' The program starts in its folder, where the install folders are.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Global.My.MyProject.Forms.Frm_0_암호입력_상점 = Nothing
        Dim screen = Global.My.MyProject.Forms.Frm_0_암호입력_상점
        Answered(Sub() screen.Show())
        Return screen
    End Function

    ''' <summary>Types the id and password into the login's boxes and presses its confirm button.</summary>
    Public Sub Confirm(screen As Frm_0_암호입력_상점, id As String, password As String)
        screen.IdTextBox.Text = id
        screen.PasswordTextBox.Text = password
        screen.ConfirmButton.PerformClick()
        ' A login moves the working folder to the program's folder.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
    End Sub

    ''' <summary>
    ''' Runs the action while a timer closes every modal box it opens; returns their texts. An
    ''' exception that reaches the message loop is listed too ("exception: " and its message) and the
    ''' program goes on, as on Windows when the user presses Continue in the error box (Mono, not
    ''' interactive, would end the program instead).
    ''' </summary>
    Public Function Answered(action As Action) As List(Of String)
        Dim shown As New List(Of String)
        Dim failed As Threading.ThreadExceptionEventHandler = Sub(s, e) shown.Add("exception: " & e.Exception.Message)
        Dim closer As New Timer With {.Interval = 100}
        Dim seen As New HashSet(Of Form)
        AddHandler closer.Tick, Sub()
                                    For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                        If seen.Add(box) Then shown.Add(BoxText(box))
                                        box.Close()
                                    Next
                                End Sub
        AddHandler Application.ThreadException, failed
        closer.Start()
        Try
            action()
            Application.DoEvents()
        Finally
            closer.Dispose()
            RemoveHandler Application.ThreadException, failed
        End Try
        Return shown
    End Function

    ''' <summary>The text of a message box (Mono's draws it and keeps it in msgbox_text).</summary>
    Public Function BoxText(box As Form) As String
        Dim text = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(text IsNot Nothing, CStr(text.GetValue(box)), String.Join(" ", box.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
    End Function

    Public Sub Execute(sql As String, ParamArray values() As Object)
        Using cn As New SqlConnection(ConnectionString)
            cn.Open()
            Using cmd As New SqlCommand(sql, cn)
                For i = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Module
