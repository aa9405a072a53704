' Four private functions turn a message body into a formatted record string for a numeric id. Each
' finds labelled fields such as name, email and phone as text running from a label up to a
' carriage return, then runs each value through the shared SanitizeResponse and CollapseRepeats
' helpers (names also through TrimResponsePrefix). Each result is built by joining StringTable
' fragments with the id and the cleaned values. Three functions first cut the body at an anchor
' label and return a "Parsing Error" text when it is missing. On success, each writes a status
' into Monitoring.SessionState.LastResult before returning.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal


    ''' <summary>
    ''' Takes the name from the "From:" line and the second name part from the "To:" line, plus an
    ''' email, all searched only from the first "From:" onward.
    ''' </summary>
    Private Function FormatLeadFromSection(id As Integer, body As String) As String
        Dim ptr As Integer

        Dim firstname As String = ""
        Dim lastname As String = ""
        Dim phone As String = ""
        Dim email As String = ""
        Dim zip As String = ""
        Dim country As String = ""

        ptr = body.IndexOf("From:")
        If (ptr < 0) Then
            Return "Parsing Error: From not found"
        End If

        ' Cutting the body here means every later label search starts at the sender line, so
        ' labels earlier in the message are never picked up.
        body = body.Substring(ptr)
        ' parse first part of the name
        TryExtractBetween(body, "From:", Chr(13), lastname)
        If (lastname.Equals("")) Then
            ' Retries with the bare label when the colon form gave nothing, for bodies that lack
            ' the colon or separate it differently.
            TryExtractBetween(body, "From", Chr(13), lastname)
        End If

        ' Keeps only the text before a parenthesis when that text holds a space. For example,
        ' "Smith, Jo (Support)" has "(" at index 10, giving "Smith, Jo ", which contains a space
        ' and is kept. "Care(X)" has no space before "(", so the full value stays.
        If (lastname.IndexOf("(") >= 0) Then
            Dim tmp As String = lastname.Substring(0, lastname.IndexOf("("))
            If (tmp.IndexOf(" ") >= 0) Then
                lastname = tmp
            Else
                ' don't set lastname to say Customer Care
            End If
        End If

        ' Removes every space and comma, so "Smith, Jo " becomes "SmithJo". Trim then strips any
        ' other whitespace left at the ends, such as tabs.
        lastname = lastname.Replace(" ", "").Replace(",", "").Trim()

        lastname = SanitizeResponse(lastname)

        lastname = CollapseRepeats(lastname)

        lastname = TrimResponsePrefix(lastname)

        ' parse second part of the name
        TryExtractBetween(body, "To:", Chr(13), firstname)
        If (firstname.Equals("")) Then
            TryExtractBetween(body, "To", Chr(13), firstname)
        End If

        firstname = SanitizeResponse(firstname)
        firstname = CollapseRepeats(firstname)

        TryExtractBetween(body, "Primary Email Address:", Chr(13), email)
        ' parse email address
        email = SanitizeResponse(email)
        email = CollapseRepeats(email)
        ' The unlabelled "Email Address" search runs only when the primary-address value is still
        ' empty after cleanup.
        If email.Equals("") Then
            TryExtractBetween(body, "Email Address", Chr(13), email)
            email = SanitizeResponse(email)
            email = CollapseRepeats(email)
        End If

        Dim addingstring As String
        addingstring = ""

        ' Each field follows the same pattern: fragment, id, fragment, value, fragment, id,
        ' fragment. The id therefore appears twice per field, and empty values still produce their
        ' fragments.
        addingstring = addingstring & StringTable.GetString(42870) & id & StringTable.GetString(42882) & firstname & StringTable.GetString(42888) & id & StringTable.GetString(42902)
        addingstring = addingstring & StringTable.GetString(42908) & id & StringTable.GetString(42922) & lastname & StringTable.GetString(42928) & id & StringTable.GetString(42944)
        addingstring = addingstring & StringTable.GetString(42950) & id & StringTable.GetString(42966) & email & StringTable.GetString(42972) & id & StringTable.GetString(42990)
        ' This closing fragment ends the record after all three fields.
        addingstring &= StringTable.GetString(42996)
        ' This fixed status is written on every success path, whatever values were found. The
        ' early error return above skips it.
        Monitoring.SessionState.LastResult = "zipcode is empty"
        Return addingstring

    End Function

    ''' <summary>
    ''' Anchored on "Full Name:", this function outputs only an email and a single name field.
    ''' </summary>
    Private Function FormatLeadFullNameSection(id As Integer, ByVal body As String) As String
        Dim ptr As Integer

        Dim firstname As String = ""
        Dim lastname As String = ""
        Dim phone As String = ""
        Dim email As String = ""
        Dim companyname As String = ""
        Dim communication As String = ""


        If (body.IndexOf("HOMELOAN") >= 0) Then
            companyname = "HOMELOAN"
        Else
            companyname = "HOMELOAN"
        End If
        If (body.IndexOf("Please call") >= 0) Then
            communication = "Call"
        Else
            communication = "Email"
        End If
        ptr = body.IndexOf("Full Name:")
        If (ptr < 0) Then
            Return "Parsing Error: Full Name not found"
        End If

        body = body.Substring(ptr)
        ' parse first part of the name
        TryExtractBetween(body, "Full Name:", Chr(13), lastname)
        If (lastname.Equals("")) Then
            TryExtractBetween(body, "Full Name", Chr(13), lastname)
        End If

        ' The whole full name collapses into one token with no spaces or commas, so "Ann Lee" is
        ' emitted as "AnnLee".
        lastname = lastname.Replace(" ", "").Replace(",", "").Trim()

        lastname = SanitizeResponse(lastname)

        lastname = CollapseRepeats(lastname)

        lastname = TrimResponsePrefix(lastname)

        TryExtractBetween(body, "E-Mail:", Chr(13), email)
        ' parse email address
        email = SanitizeResponse(email)
        email = CollapseRepeats(email)

        Dim addingstring As String
        addingstring = ""

        ' Email comes before the name here, in the same fragment-id-value-id pattern as the other
        ' functions.
        addingstring = addingstring & StringTable.GetString(43302) & id & StringTable.GetString(43314) & email & StringTable.GetString(43320) & id & StringTable.GetString(43334)
        addingstring = addingstring & StringTable.GetString(43340) & id & StringTable.GetString(43354) & lastname & StringTable.GetString(43360) & id & StringTable.GetString(43376)
        addingstring &= StringTable.GetString(43382)
        Monitoring.SessionState.LastResult = "zipcode is empty"
        Return addingstring

    End Function

    ''' <summary>
    ''' This function has no anchor label and no error return. Any label that is not found simply
    ''' leaves its field as an empty string in the output.
    ''' </summary>
    Private Function FormatLeadCompanyFields(id As Integer, ByVal body As String) As String
        Dim phone As String = ""
        Dim firstname As String = ""
        Dim lastname As String = ""
        Dim communication As String = ""
        Dim companyname As String = ""
        Dim email As String = ""


        ' The company value depends only on whether that substring appears anywhere in the body,
        ' and it is the first field in the output.
        If (body.IndexOf("Oakridge Rail") >= 0) Then
            companyname = "OAKRIDGERAIL"
        Else
            companyname = "OAKRIDGEDECK"
        End If

        If (body.IndexOf("Call Cell:") >= 0) Then
            communication = "Call"
        Else
            communication = "Email"
        End If

        TryExtractBetween(body, "First Name:", Chr(13), firstname)
        ' Only the first name has its spaces and commas stripped in this function. The last name
        ' keeps its internal spaces.
        firstname = firstname.Replace(" ", "").Replace(",", "").Trim()
        firstname = SanitizeResponse(firstname)
        firstname = CollapseRepeats(firstname)
        firstname = TrimResponsePrefix(firstname)

        ' The phone number sits between a label and a terminator that are both taken from the
        ' string table, not between a literal label and a carriage return.
        TryExtractBetween(body, StringTable.GetString(43592), StringTable.GetString(43602), phone)
        phone = SanitizeResponse(phone)
        phone = CollapseRepeats(phone)

        TryExtractBetween(body, "Last Name:", Chr(13), lastname)
        lastname = SanitizeResponse(lastname)
        lastname = CollapseRepeats(lastname)

        ' Same fallback as elsewhere: the label without a colon is tried only when the cleaned
        ' value is empty.
        If lastname.Equals("") Then
            TryExtractBetween(body, "Last Name", Chr(13), lastname)
            lastname = SanitizeResponse(lastname)
            lastname = CollapseRepeats(lastname)
        End If


        If companyname.Equals("Oakridge Rail") And lastname.Equals("Oakridge Rail") Then
            companyname = "Oakridge Rail"
        End If

        Dim strOrigin As String
        strOrigin = ""


        ' Output order is company, phone, first name, last name. Email is not included in this
        ' record.
        strOrigin = strOrigin & StringTable.GetString(43694) & id & StringTable.GetString(43712) & companyname & StringTable.GetString(43718) & id & StringTable.GetString(43738)
        strOrigin = strOrigin & StringTable.GetString(43744) & id & StringTable.GetString(43756) & phone & StringTable.GetString(43762) & id & StringTable.GetString(43776)
        strOrigin = strOrigin & StringTable.GetString(43782) & id & StringTable.GetString(43796) & firstname & StringTable.GetString(43802) & id & StringTable.GetString(43818)
        strOrigin = strOrigin & StringTable.GetString(43824) & id & StringTable.GetString(43840) & lastname & StringTable.GetString(43846) & id & StringTable.GetString(43864)
        strOrigin &= StringTable.GetString(43870)
        ' The status text comes from the string table here, not from a literal.
        Monitoring.SessionState.LastResult = StringTable.GetString(43932)
        Return strOrigin
    End Function

    ''' <summary>
    ''' Anchored on "Request Received From:", this function takes the name from the line that
    ''' follows a run of underscores.
    ''' </summary>
    Private Function FormatLeadRequestSection(id As Integer, ByVal body As String) As String
        Dim ptr As Integer

        Dim firstname As String = ""
        Dim lastname As String = ""
        Dim phone As String = ""
        Dim email As String = ""
        Dim zip As String = ""
        Dim country As String = ""

        ptr = 0
        ptr = body.IndexOf("Request Received From:")

        If (ptr < 0) Then
            Return "Parsing Error: First Name not found"
        End If

        body = body.Substring(ptr)
        ' The name is the text between the first run of fifteen underscores after the anchor and
        ' the next carriage return.
        TryExtractBetween(body, "_______________", Chr(13), lastname)
        lastname = lastname.Replace(" ", "").Replace(",", "").Trim()

        lastname = SanitizeResponse(lastname)

        lastname = CollapseRepeats(lastname)

        lastname = TrimResponsePrefix(lastname)

        'Get Email
        TryExtractBetween(body, "Email:", Chr(13), email)
        email = SanitizeResponse(email)
        email = CollapseRepeats(email)

        'Get Phone
        TryExtractBetween(body, "Mobile Phone:", Chr(13), phone)
        phone = SanitizeResponse(phone)
        phone = CollapseRepeats(phone)

        Dim strOrigin As String
        strOrigin = ""


        ' Output order is email, name, phone, each wrapped with the id in the shared pattern.
        strOrigin = strOrigin & StringTable.GetString(44114) & id & StringTable.GetString(44126) & email & StringTable.GetString(44132) & id & StringTable.GetString(44146)
        strOrigin = strOrigin & StringTable.GetString(44152) & id & StringTable.GetString(44166) & lastname & StringTable.GetString(44172) & id & StringTable.GetString(44188)
        strOrigin = strOrigin & StringTable.GetString(44194) & id & StringTable.GetString(44210) & phone & StringTable.GetString(44216) & id & StringTable.GetString(44234)
        strOrigin &= StringTable.GetString(44240)
        Monitoring.SessionState.LastResult = StringTable.GetString(44294)
        Return strOrigin
    End Function

End Class
End Namespace
