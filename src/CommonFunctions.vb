' Helpers used from the main form: checks and formatting for e-mail, postal codes and phone
' numbers, a sort of the agency tree, a dispatcher that turns prefixed message strings into
' dialogs or actions, and lookups between short and long codes in ProjectData's tables.
' InitCommonFunctions must run first, since the UPDATE action calls a handler on the stored form.
' The checks and lookups catch every exception and answer False or Nothing, so callers test the
' result.
Option Explicit On 
Module CommonFunctions

    'mainForm has to be set through InitCommonFunctions before it is used.
    Dim mainForm As MainView

    Friend Sub InitCommonFunctions(ByRef theForm As MainView)
        mainForm = theForm
    End Sub

    Friend Function checkEmail(ByVal email As String) As Boolean
        Try
            ' CByte throws on text longer than 255 characters, and the Catch turns that into
            ' False.
            Dim length As Byte = CByte(Len(email))
            Dim posDot As Byte = CByte(InStrRev(email, ".", -1, CompareMethod.Text))
            Dim posAt As Byte = CByte(InStr(email, "@", CompareMethod.Text))
            If length > 4 And posAt > 1 And posDot > 3 And posDot > posAt And posDot < length Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Accepts five digits, or six characters alternating non-digit and digit once spaces and
    ''' dashes are removed; with formatPostalCode set, a valid code is rewritten through the ByRef
    ''' argument. Example: k1a-0b1 strips to k1a0b1, passes, and becomes K1A 0B1.
    ''' </summary>
    Friend Function checkPostal(ByRef postal As String, Optional ByVal formatPostalCode As Boolean = True) As Boolean
        Try
            ' Numeric text returns here either way, so a numeric entry of another length never
            ' tries the six-character form.
            If IsNumeric(postal) Then
                If Len(postal) = 5 Then
                    checkPostal = True
                    If formatPostalCode Then
                        postal = Replace(postal, " ", "", 1, -1, CompareMethod.Text)
                    End If
                Else
                    checkPostal = False
                End If
                Exit Function
            End If
            Dim xPostal As String = Replace(postal, " ", "")
            xPostal = Replace(xPostal, "-", "")

            Dim length As Byte = CByte(Len(xPostal))
            If length = 6 And IsNumeric(Mid(xPostal, 2, 1)) = True And IsNumeric(Mid(xPostal, 4, 1)) = True And IsNumeric(Mid(xPostal, 6, 1)) = True And IsNumeric(Mid(xPostal, 1, 1)) = False And IsNumeric(Mid(xPostal, 3, 1)) = False And IsNumeric(Mid(xPostal, 5, 1)) = False Then
                checkPostal = True
                If formatPostalCode = True Then
                    postal = formatPostal(xPostal)
                End If
            Else
                checkPostal = False
            End If

        Catch ex As Exception
            checkPostal = False
        End Try
    End Function

    ''' <summary>
    ''' Puts a space after the third character and upper-cases; it expects the six stripped
    ''' characters that checkPostal passes.
    ''' </summary>
    Friend Function formatPostal(ByRef postal As String) As String
        formatPostal = UCase(Mid(postal, 1, 3) & " " & Mid(postal, 4, 3))
    End Function

    ''' <summary>
    ''' Orders the agency nodes by the text of the detail node that childname names, as
    ''' LoadFirstData writes them. Agencies without that detail go last. Each node is moved whole,
    ''' with its details and its Tag.
    ''' </summary>
    Friend Sub sortTreeViewByChild(ByRef tree As TreeView, ByVal childname As String)
        ' Only the three known detail names sort; any other name leaves the tree as it is.
        Dim prefix As String
        Select Case LCase(childname)
            Case "postal code" : prefix = "zip/postal: "
            Case "city" : prefix = "city: "
            Case "type" : prefix = "type: "
            Case Else : Exit Sub
        End Select

        Dim nodes(tree.Nodes.Count - 1) As TreeNode
        Dim keys(tree.Nodes.Count - 1) As String
        tree.Nodes.CopyTo(nodes, 0)
        For i As Integer = 0 To nodes.Length - 1
            ' Keys start with 1 for a found detail and 2 otherwise, so agencies with the detail
            ' come first: city: Ottawa, city: Barrie and none give 1Ottawa, 1Barrie, 2, ordered
            ' Barrie, Ottawa, then the one without.
            keys(i) = "2"
            For Each detail As TreeNode In nodes(i).Nodes
                If Left(detail.Text, Len(prefix)) = prefix Then keys(i) = "1" & Mid(detail.Text, Len(prefix) + 1) : Exit For
            Next
        Next
        ' Sorts keys and moves nodes in step; agencies with equal keys keep no guaranteed relative
        ' order.
        Array.Sort(keys, nodes)

        tree.BeginUpdate()
        tree.Nodes.Clear()
        tree.Nodes.AddRange(nodes)
        tree.EndUpdate()
    End Sub

    ''' <summary>
    ''' After stripping, ten characters become (613) 555-1234 from 613-555-1234; any other length is
    ''' returned stripped but unformatted.
    ''' </summary>
    Friend Function formatPhone(ByVal strPhone As String) As String
        'formats the Phone
        strPhone = deleteExtraChars(strPhone)
        If Len(strPhone) = 10 Then
            formatPhone = "(" & Mid(strPhone, 1, 3) & ") " & Mid(strPhone, 4, 3) & "-" & Mid(strPhone, 7)
        Else
            formatPhone = strPhone
        End If
    End Function

    Friend Sub messageProcessor(ByVal message As Object)
        If IsArray(message) Then
            For Each mess As Object In CType(message, Collections.IEnumerable)
                messageProcessor(mess.ToString())
            Next
            Exit Sub
        End If
        messageProcessor(message.ToString())

    End Sub


    ''' <summary>
    ''' Dispatches on the text up to and including the first colon, so ERROR: x matches ERROR:,
    ''' while text with no colon gives an empty prefix and reaches the information box.
    ''' </summary>
    Friend Sub messageProcessor(ByVal message As String)
        Dim cmd As String
        Select Case Left(message, InStr(message, ":", CompareMethod.Text))
            Case "ERROR:"
                MsgBox(message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "ERROR")
            Case "TIP:"
                MsgBox(message, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "HeadHunter TIP")

            Case "ACTION:"
                ' The command starts at the ninth character, past the seven of ACTION: and one
                ' space, as in ACTION: END.
                cmd = Mid(message, 9)
                Select Case cmd
                    Case "END"
                        End
                    Case "UPDATE"
                        mainForm.MenuItemUpdate_Click(Nothing, Nothing)
                End Select

            Case "DONATE:"
                Shell("EXPLORER http://www.vendor.example/headhunter/donate.asp", AppWinStyle.NormalFocus, False, 1000)
            Case Else
                MsgBox(message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Information:")
        End Select
    End Sub

    Friend Function deleteExtraChars(ByRef str As String) As String
        'removes "()- " (brackets round-brackets, minus and space) from string and returns a string
        Dim strReturn As String
        strReturn = Replace(str, " ", "")
        strReturn = Replace(strReturn, "-", "")
        strReturn = Replace(strReturn, "(", "")
        strReturn = Replace(strReturn, ")", "")
        deleteExtraChars = strReturn
    End Function
    Friend Function convertShortProvinceToLong(ByVal Province As String) As String
        Try
            Dim tblProvinces As DataTable = ProjectData.Tables("vProvinces")
            ' Apostrophes are doubled so the value stays one quoted literal in the filter, though
            ' LIKE still reads * and % as wildcards. No matching row makes the (0) index throw,
            ' and the Catch returns Nothing.
            convertShortProvinceToLong = CStr(tblProvinces.Select("short like '" & Replace(Province, "'", "''") & "'")(0).Item(1))
        Catch ex As Exception
            convertShortProvinceToLong = Nothing
        End Try
    End Function
    Friend Function convertLongProvinceToShort(ByVal Province As String) As String
        Try
            Dim tblProvinces As DataTable = ProjectData.Tables("vProvinces")
            Dim pos As Integer
            Dim shortProvince As String
            ' Only the trimmed text before the first colon is looked up in the original column, or
            ' the whole text when there is none; AB : xyz looks up AB.
            pos = InStr(1, Province, ":", CompareMethod.Text)
            If pos > 0 Then
                shortProvince = Trim(Left(Province, pos - 1))
            Else
                shortProvince = Province
            End If
            convertLongProvinceToShort = CStr(tblProvinces.Select("original like '" & Replace(shortProvince, "'", "''") & "'")(0).Item(0))
        Catch ex As Exception
            convertLongProvinceToShort = Nothing
        End Try
    End Function
    Friend Function convertShortCompanyTypeToLong(ByVal typ As String) As String
        Try
            Dim tblCompanyTypes As DataTable = ProjectData.Tables("vCompanyTypes")
            convertShortCompanyTypeToLong = CStr(tblCompanyTypes.Select("short like '" & Replace(typ, "'", "''") & "'")(0).Item(1))
        Catch ex As Exception
            convertShortCompanyTypeToLong = Nothing
        End Try
    End Function
    Friend Function convertLongCompanyTypeToShort(ByVal typ As String) As String
        Try
            Dim tblCompanyTypes As DataTable = ProjectData.Tables("vCompanyTypes")
            ' Matches the long column and returns column 0, the reverse of the lookup above.
            convertLongCompanyTypeToShort = CStr(tblCompanyTypes.Select("long like '" & Replace(typ, "'", "''") & "'")(0).Item(0))
        Catch ex As Exception
            convertLongCompanyTypeToShort = Nothing
        End Try
    End Function
    Friend Function convertLongCountryToShort(ByVal country As String) As String
        Try
            Dim vCountries As DataTable = ProjectData.Tables("vCountries")
            convertLongCountryToShort = CStr(vCountries.Select("long like '" & Replace(country, "'", "''") & "'")(0).Item(0))
        Catch ex As Exception
            convertLongCountryToShort = Nothing
        End Try
    End Function
End Module
