''' <summary>
''' Represents one "Name:Value" setting line and works out a value type from the value text. The
''' line constructor splits at the first colon and passes the value through SettingValue. That
''' setter classifies the value as string, integer, decimal, boolean, or one of three list kinds
''' written as "[a]^[b]", and ValueType reports the result. The ValueAs properties convert the
''' stored text on demand, falling back to 0, False or an empty list when the text does not fit.
''' ParseSettings turns a multi-line block into a dictionary keyed by upper-cased name, and
''' SettingsToBaseString writes a dictionary back out as one line per setting.
''' </summary>
Public Class clsSetting
    ''' <summary>
    ''' Type codes 0 to 6 are returned by ValueType and ExpectedValueType; any other number is read
    ''' back as SETTING_TYPE_STRING.
    ''' </summary>
    Public Const SETTING_TYPE_STRING As Integer = 0
    Public Const SETTING_TYPE_INTEGER As Integer = 1
    Public Const SETTING_TYPE_DECIMAL As Integer = 2
    Public Const SETTING_TYPE_BOOLEAN As Integer = 3
    Public Const SETTING_TYPE_STRING_LIST As Integer = 4
    Public Const SETTING_TYPE_INTEGER_LIST As Integer = 5
    Public Const SETTING_TYPE_DECIMAL_LIST As Integer = 6
    Private iType As Integer
    ''' <summary>
    ''' Written only through the ExpectedValueType setter; the SettingValue classification does not
    ''' consult it.
    ''' </summary>
    Private iExpectedValType As Integer
    Private sName As String
    Private sValue As String
    Public Shared Function SettingsToBaseString(cSettings As Dictionary(Of String, clsSetting)) As String
        Try
            Dim sBasic As New System.Text.StringBuilder("")
            For Each kvSetting As KeyValuePair(Of String, clsSetting) In cSettings
                ' Entries are written in dictionary enumeration order, each as Name:Value followed
                ' by CRLF, so ParseSettings can read the output back with the names upper-cased.
                sBasic.Append(kvSetting.Value.Name & ":" & kvSetting.Value.SettingValue & vbCrLf)
            Next
            Dim sResult As String = sBasic.ToString
            Do While sResult.EndsWith(":") Or sResult.EndsWith(vbLf) Or sResult.EndsWith(vbCr)
                sResult = sResult.TrimEnd(vbCr).TrimEnd(vbLf).TrimEnd(vbCr)
                sResult = sResult.Trim(":")
                sResult = sResult.Trim
            Loop
            ' The three trims in this order strip a final CRLF. For text ending in CR then LF, the
            ' first TrimEnd(vbCr) finds LF last and removes nothing, the second removes the LF,
            ' and the third removes the CR.
            Return sBasic.ToString.TrimEnd(vbCr).TrimEnd(vbLf).TrimEnd(vbCr)
        Catch ex As Exception

        End Try
    End Function
    Public Shared Function ParseSettings(sSettings As String) As Dictionary(Of String, clsSetting)
        Try
            Dim dDictionary As New Dictionary(Of String, clsSetting)
            ' Turning every CR into LF and then collapsing LF pairs removes CRLF pairs and blank
            ' lines alike. A leading or trailing line break still leaves one empty element, which
            ' parses to an empty name.
            Dim sParse As String = sSettings.Replace(vbCr, vbLf)
            ' Replace is repeated because a single pass turns three LFs into two.
            Do While sParse.IndexOf(vbLf & vbLf) > -1
                sParse = sParse.Replace(vbLf & vbLf, vbLf)
            Loop
            If sParse.Length > 0 Then
                Dim lLines As List(Of String) = New List(Of String)(sParse.Split(CType(vbLf, Char)))
                Dim cSetting As New clsSetting
                For i As Integer = 0 To lLines.Count - 1
                    Try
                        cSetting = New clsSetting(lLines(i))
                        ' The first line with a given name wins and later duplicates are skipped,
                        ' whereas in clsFTPSettings the last one wins. Lines without a colon get
                        ' the key "", and only the first such line is stored.
                        If Not dDictionary.ContainsKey(cSetting.Name.ToUpper) Then
                            dDictionary.Add(cSetting.Name.ToUpper, cSetting)
                        End If
                    Catch ex As Exception

                    End Try
                Next
            End If
            Return dDictionary
        Catch ex As Exception
            Return New Dictionary(Of String, clsSetting)
        End Try
    End Function
    Public ReadOnly Property ValueType() As Integer
        Get
            ' Valid codes pass through unchanged; any other number is mapped to string and stored
            ' that way.
            Select Case iType
                Case SETTING_TYPE_STRING, SETTING_TYPE_INTEGER, SETTING_TYPE_DECIMAL, SETTING_TYPE_BOOLEAN, SETTING_TYPE_STRING_LIST, SETTING_TYPE_INTEGER_LIST, SETTING_TYPE_DECIMAL_LIST
                Case Else
                    iType = SETTING_TYPE_STRING
            End Select
            Return iType
        End Get
    End Property
    Public Property ExpectedValueType() As Integer
        Get
            ' The setter accepts any integer; an out-of-range value is replaced with
            ' SETTING_TYPE_STRING on the next read and stays that way.
            Select Case iExpectedValType
                Case SETTING_TYPE_STRING, SETTING_TYPE_INTEGER, SETTING_TYPE_DECIMAL, SETTING_TYPE_BOOLEAN, SETTING_TYPE_STRING_LIST, SETTING_TYPE_INTEGER_LIST, SETTING_TYPE_DECIMAL_LIST
                Case Else
                    iExpectedValType = SETTING_TYPE_STRING
            End Select
            Return iExpectedValType
        End Get
        Set(value As Integer)
            iExpectedValType = value
        End Set
    End Property

    Public Property Name() As String
        Get
            ' Returns "" instead of Nothing when no name was parsed, e.g. for a line with no
            ' colon, so callers can safely call ToUpper on the result.
            If IsNothing(sName) Then sName = ""
            Return sName
        End Get
        Set(value As String)
            sName = value
        End Set
    End Property

    Public Property SettingValue() As String
        Get
            If IsNothing(sValue) Then sValue = ""
            Return sValue
        End Get
        Set(value As String)
            Try
                ' Setting the type to string before the checks means a Nothing value, which throws
                ' on StartsWith, is left typed as string.
                sValue = value
                iType = SETTING_TYPE_STRING
                ' A list needs outer brackets and at least one "]^[" separator, so "[5]" on its
                ' own is not a list and, not being numeric, stays a string.
                If sValue.StartsWith("[") AndAlso sValue.EndsWith("]") AndAlso sValue.IndexOf("]^[") > -1 Then
                    Dim sArray As String = sValue.TrimStart("[").TrimEnd("]")
                    sArray = sArray.Replace("]^[", "^")
                    Dim sParts() As String = sArray.Split(CType("^", Char))
                    Dim bIsIntegers As Boolean = True
                    Dim bHasDecimals As Boolean = False
                    For i As Integer = 0 To sParts.Length - 1
                        If Not IsNumeric(sParts(i)) Then
                            bIsIntegers = False
                        Else
                            ' Any numeric part containing a dot makes the whole list decimal, even
                            ' when other parts are not numeric. "[1.5]^[x]" is DECIMAL_LIST,
                            ' "[1]^[2]" is INTEGER_LIST and "[1]^[x]" is STRING_LIST.
                            bHasDecimals = bHasDecimals Or sParts(i).IndexOf(".") > -1
                        End If
                    Next
                    If bHasDecimals Then
                        iType = SETTING_TYPE_DECIMAL_LIST
                    ElseIf bIsIntegers Then
                        iType = SETTING_TYPE_INTEGER_LIST
                    Else
                        iType = SETTING_TYPE_STRING_LIST
                    End If
                ElseIf IsNumeric(value) Then
                    ' IsNumeric decides whether the text is a number, then a dot picks the kind:
                    ' "42" is INTEGER and "3.5" is DECIMAL.
                    If value.IndexOf(".") > -1 Then
                        iType = SETTING_TYPE_DECIMAL
                    Else
                        iType = SETTING_TYPE_INTEGER
                    End If
                End If
                ' Boolean words are checked only when nothing else matched, so "1" stays INTEGER
                ' even though ValueAsBoolean reads it as True.
                If iType = SETTING_TYPE_STRING Then
                    Select Case sValue.ToUpper
                        Case "YES", "NO", "TRUE", "FALSE"
                            iType = SETTING_TYPE_BOOLEAN
                        Case Else
                            iType = SETTING_TYPE_STRING
                    End Select
                End If
            Catch ex As Exception

            End Try
        End Set
    End Property
    Public ReadOnly Property ValueAsString() As String
        Get
            ' Unlike SettingValue, this returns Nothing when no value was ever set.
            Return sValue
        End Get
    End Property
    Public ReadOnly Property ValueAsBoolean() As Boolean
        Get
            ' Only "yes", "true" and "1", in any case, give True; "no" and any other text give
            ' False.
            Select Case UCase(sValue)
                Case "YES", "TRUE", "1"
                    Return True
                Case Else
                    Return False
            End Select
        End Get
    End Property
    Public ReadOnly Property ValueAsInteger() As Integer
        Get
            ' Numeric text is converted with rounding to even, so "2.5" yields 2 and "3.5" yields
            ' 4; non-numeric text gives 0.
            If IsNumeric(sValue) Then
                Return CType(sValue, Integer)
            End If
            Return 0
        End Get
    End Property
    Public ReadOnly Property ValueAsDecimal() As Decimal
        Get
            If IsNumeric(sValue) Then
                Return CType(sValue, Decimal)
            End If
            Return 0
        End Get
    End Property
    Public ReadOnly Property ValueAsStringList() As List(Of String)
        Get
            Try
                Dim lReturn As New List(Of String)
                Dim sList As String = sValue.Trim
                ' Without both outer brackets the result is an empty list. One bracket is cut from
                ' each end and the separators are then split, so "[a]^[b]" gives a and b, and
                ' "[x]" gives the single item x even though SettingValue types it as a string.
                If sList.StartsWith("[") AndAlso sList.EndsWith("]") Then
                    sList = sList.Substring(1)
                    sList = sList.Substring(0, sList.Length - 1)
                    sList = sList.Replace("]^[", "^")
                    lReturn = New List(Of String)(sList.Split("^"))
                End If
                Return lReturn
            Catch ex As Exception
                Return New List(Of String)
            End Try
        End Get
    End Property
    Public ReadOnly Property ValueAsIntegerList() As List(Of Integer)
        Get
            Try
                Dim lReturn As New List(Of Integer)
                Dim sList As String = sValue.Trim
                If sList.StartsWith("[") AndAlso sList.EndsWith("]") Then
                    sList = sList.Substring(1)
                    sList = sList.Substring(0, sList.Length - 1)
                    sList = sList.Replace("]^[", "^")
                    Dim sParts() As String = sList.Split("^")
                    For i As Integer = 0 To sParts.Length - 1
                        Try
                            If IsNumeric(sParts(i)) Then
                                ' Non-numeric parts are dropped and repeated numbers are kept
                                ' once, in first-seen order, so "[3]^[x]^[3]^[4]" gives 3 and 4.
                                ' Values are compared after conversion, so "3" and "3.0" count as
                                ' the same number.
                                If Not lReturn.Contains(CType(sParts(i), Integer)) Then
                                    lReturn.Add(CType(sParts(i), Integer))
                                End If
                            End If
                        Catch ex As Exception

                        End Try
                    Next
                End If
                Return lReturn
            Catch ex As Exception
                Return New List(Of Integer)
            End Try
        End Get
    End Property
    Public ReadOnly Property ValueAsDecimalList() As List(Of Decimal)
        Get
            Try
                Dim lReturn As New List(Of Decimal)
                Dim sList As String = sValue.Trim
                If sList.StartsWith("[") AndAlso sList.EndsWith("]") Then
                    sList = sList.Substring(1)
                    sList = sList.Substring(0, sList.Length - 1)
                    sList = sList.Replace("]^[", "^")
                    Dim sParts() As String = sList.Split("^")
                    For i As Integer = 0 To sParts.Length - 1
                        Try
                            If IsNumeric(sParts(i)) Then
                                ' As with the integer list, non-numeric parts are skipped and
                                ' duplicates are removed by converted value, so "1.0" and "1"
                                ' become one entry.
                                If Not lReturn.Contains(CType(sParts(i), Decimal)) Then
                                    lReturn.Add(CType(sParts(i), Decimal))
                                End If
                            End If
                        Catch ex As Exception

                        End Try
                    Next
                End If
                Return lReturn
            Catch ex As Exception
                Return New List(Of Decimal)
            End Try
        End Get
    End Property
    Public Sub New()
    End Sub

    Public Sub New(sSetting As String)
        Try
            sSetting = sSetting.Trim
            Dim iLoc As Integer = sSetting.IndexOf(":")
            If iLoc > -1 AndAlso iLoc < (sSetting.Length - 1) Then
                sName = sSetting.Substring(0, iLoc).Trim
                SettingValue = sSetting.Substring(iLoc + 1).Trim
            Else
                ' A colon as the last character gives the name with an empty value; text with no
                ' colon sets neither, so Name reads as "".
                If iLoc > -1 Then
                    sName = sSetting.Substring(0, iLoc).Trim
                    SettingValue = ""
                End If
            End If
        Catch ex As Exception
            ' Reached for a Nothing argument, whose Trim throws.
            sName = ""
            sValue = ""
        End Try
    End Sub
    Public Overrides Function ToString() As String
        ' Three spaces follow the colon; the line constructor trims them, so the output parses
        ' back to the same name and value.
        Return Name & ":   " & SettingValue
    End Function
End Class
