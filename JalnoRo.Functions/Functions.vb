' Helpers for a Windows Forms application, gathered in one module: text and number conversion, SQL
' literal fragments, reading and filling DataGridView, ListBox and TreeView controls, prompted
' file and folder work, image, Base64 and gzip conversion, XML escaping and mail. The SQL
' formatters rely on Is_Nothing and ReplaceValue. The grid helpers find columns by
' DataPropertyName compared ignoring case and add up cells through DBNullLong. The DataTable
' cleaners branch on NativeDataColType. The one piece of shared state is MessageTitle, the caption
' Message uses for every error box raised by the list and tree helpers. Converters come in pairs
' (hex, Base64 image, gzip bytes, compressed DataSet), and each side expects the other's output.
Imports System.Globalization

Public Module Functions

#Region "Generic Functions"

    '------------------------------------
    'string replace function that works
    'correctly with a space ' ' character
    '------------------------------------
    Public Function ReplaceValue(ByVal tString As String, ByVal tChar As String, ByVal tReplace As String) As String
        ' Compares one character at a time against tChar, so only a single-character tChar can
        ' ever match. tReplace may be any length, or empty to delete the matches. A Nothing input
        ' has Len 0, so the loop is skipped and an empty string is returned.
        On Error Resume Next

        Dim i As Integer
        Dim tTmp As String = ""
        Dim tNewString As String = ""

        For i = 1 To Len(tString)
            tTmp = Mid(tString, i, 1)
            If (tTmp = tChar) Then
                tTmp = tReplace
            End If
            tNewString = tNewString & tTmp
        Next

        ReplaceValue = tNewString
    End Function

    ''' <summary>
    ''' Parses by hand rather than through the culture. The sign, integer digits and fraction digits
    ''' are split apart as text and recombined as Doubles, so a comma and a period behave the same
    ''' whatever the current culture uses.
    ''' </summary>
    Public Function ToNumber(ByVal tNumber As String) As Object
        'IMPORTANT: THIS FUNCTION CAN MANIPULATE JUST ONE '.' or ',' AS A DECIMAL SEPARATOR, ANY OTHER
        'CHAR IN THE STRING THAN NUMERIC AND '.' OR ',' IS CONSIDERED AN ERROR AND AN EXCEPTION IS THROWN.
        'FUNCTION RETURNS NULL FOR STRINGS WITH LEN=0 OR NULL AND STRING "NULL"

        'RETURN VALUE: OBJECT - NUMERIC VALUE (DOUBLE) OR NULL

        Dim iSign As Integer = 1
        Dim i_Int As Integer
        Dim Int_ As String, Dec_ As String

        Try
            ' Nothing also matches here because Len(Nothing) is 0. The word null matches in any
            ' letter case through UCase.
            If Len(tNumber) <= 0 OrElse UCase(tNumber) = "NULL" Then
                ToNumber = Nothing
                Exit Function
            End If

            'Handling minus ('-') sign 

            If (InStr(1, tNumber, "-") > 0) Then
                'Negative number
                iSign = -1

                'strip '-' sign from the tNumber
                tNumber = tNumber.Replace("-", "")
            End If

            'Makink ',' (comma) decimal separator
            'replacing it with '.' (period) which
            'is making a system decimal separator
            tNumber = ReplaceValue(tNumber, ",", ".")

            'Tell us where that ('.') period is located
            i_Int = InStr(1, tNumber, ".")

            If (i_Int <= 0) Then
                'there is an integer without decimal
                Int_ = tNumber
                Dec_ = ""
            Else
                'grab those decimals
                Int_ = Mid(tNumber, 1, i_Int - 1)

                'ok, at least an integer pulled,
                Dec_ = Mid(tNumber, i_Int + 1)
            End If

            'Got integer and decimal,
            'and sign if any and now - putting together to form a number 

            If (Dec_ <> "") Then
                ' The fraction digits are read as a whole number and shifted right by their count,
                ' which keeps leading zeros. For -1,05 the sign is stripped, the comma becomes a
                ' period, Int_ is 1 and Dec_ is 05, giving (1 + 5 / 10^2) * -1 = -1.05.
                ToNumber = (CType(Int_, Double) + CType(Dec_, Double) / 10 ^ Len(Dec_)) * iSign
            Else
                ToNumber = CType(Int_, Double) * iSign
            End If

        Catch Err As Exception
            ' Only the message is kept, so callers receive a plain Exception without the original
            ' exception type or stack trace.
            Throw New Exception(Err.Message)
        End Try
    End Function

    ''' <summary>
    ''' Unlike ToNumber, accepts grouping separators. Every period or comma except the rightmost is
    ''' removed before the same split-and-combine step.
    ''' </summary>
    Public Function ToNumberExt(ByVal tNumber As String) As Object
        'IMPORTANT: THIS FUNCTION CAN MANIPULATE MANY '.' OR ',' SEPARATORS, THE LAST ONE IS THE DECIMAL
        'SEPARATOR, ANY OTHER CHAR IN THE STRING THAN NUMERIC AND '.' OR ',' IS CONSIDERED AN ERROR AND
        'AN EXCEPTION IS THROWN. FUNCTION RETURNS NULL FOR STRINGS WITH LEN=0 OR NULL AND STRING "NULL"

        'RETURN VALUE: OBJECT - NUMERIC VALUE (DOUBLE) OR NULL

        Dim isSeparatorPresent As Boolean, iSign As Integer = 1
        Dim i_Int As Integer
        Dim i As Integer
        Dim Int_ As String, Dec_ As String

        Try
            If (Len(tNumber) <= 0 OrElse UCase(tNumber) = "NULL") Then
                ToNumberExt = Nothing
                Exit Function
            End If

            'Handling minus ('-') sign 
            If (InStr(1, tNumber, "-") > 0) Then
                'Negative number
                iSign = -1

                'strip '-' sign from the tNumber
                tNumber = tNumber.Replace("-", "")
            End If

            isSeparatorPresent = False
            Dim txt As String = ""

            ' Scans from the right so the first separator met is the decimal one, and each earlier
            ' separator is overwritten with a space. The spaces are stripped after the
            ' comma-to-period swap, so 1.234,56 becomes 1 234,56 and then 1234.56.
            For i = Len(tNumber) To 1 Step -1
                txt = Mid(tNumber, i, 1)

                If (txt = "." OrElse txt = ",") Then
                    'Get separator positions from the right
                    If (isSeparatorPresent = True) Then
                        ' Replacing with a space keeps the string length unchanged, so index i
                        ' stays valid for the rest of the backward walk.
                        tNumber = Mid(tNumber, 1, i - 1) & " " & Mid(tNumber, i + 1)
                    Else
                        isSeparatorPresent = True
                    End If
                End If
            Next

            'Makink ',' (comma) decimal separator
            'replacing it with '.' (period) which
            'is making a system decimal separator
            tNumber = ReplaceValue(tNumber, ",", ".").Replace(" ", "")

            'Tell us where that ('.') period is located
            i_Int = InStr(1, tNumber, ".")

            If (i_Int <= 0) Then
                'there is an integer without decimal
                Int_ = tNumber
                Dec_ = ""
            Else
                'grab those decimals
                Int_ = Mid(tNumber, 1, i_Int - 1)

                'ok, at least an integer pulled,
                Dec_ = Mid(tNumber, i_Int + 1)
            End If

            'Got integer and decimal,
            'and sign if any and now - putting together to form a number 

            If (Dec_ <> "") Then
                ' A lone separator is always taken as the decimal point, so 1,234 yields 1.234,
                ' not 1234.
                ToNumberExt = (CType(Int_, Double) + CType(Dec_, Double) / 10 ^ Len(Dec_)) * iSign
            Else
                ToNumberExt = CType(Int_, Double) * iSign
            End If

        Catch Err As Exception
            Throw New Exception(Err.Message)
        End Try
    End Function

    ''' <summary>
    ''' Uses the culture's default ToString, which has no digit grouping, then turns a comma decimal
    ''' separator into a period. The text therefore reads the same in any culture and parses back
    ''' with ToNumber.
    ''' </summary>
    Public Function FromNumber(ByVal tNumber As Double) As String
        Try
            Dim tString As String = tNumber.ToString.Replace(",", ".")
            FromNumber = tNumber.ToString.Replace(",", ".")
        Catch Err As Exception
            Throw New Exception(Err.Message)
        End Try
    End Function

    ''' <summary>
    ''' Treats three things as empty: Nothing, DBNull and any Date in year 1, which is the value an
    ''' unassigned Date holds. The Year check is late-bound on the boxed value.
    ''' </summary>
    Public Function Is_Nothing(ByVal tValue As Object) As Boolean
        If TypeOf tValue Is Date Or TypeOf tValue Is DateTime Then
            If tValue.year = 1 Then Return True
            Return False
        ElseIf TypeOf tValue Is DBNull Then
            Return True
        Else
            Return IsNothing(tValue)
        End If
    End Function

    ''' <summary>
    ''' Reports "no time" when the value formats to 00:00. A value at exactly midnight therefore
    ''' looks the same as a date without a time, and since seconds are not formatted, 00:00:30 also
    ''' counts as empty.
    ''' </summary>
    Public Function Time_IsNothing(ByVal tValue As Date) As Boolean
        Try
            If (Format(tValue, "HH:mm") = "00:00") Then
                Return True
            Else
                Return False
            End If
        Catch Err As Exception
            Return True
        End Try
    End Function

#End Region


    ''' <summary>
    ''' Appends characters from the last to the first, so abc gives cba.
    ''' </summary>
    Public Function ReverseString(ByVal tText As String) As String
        On Error Resume Next

        Dim i As Integer
        Dim tReverseText As String = ""

        For i = tText.Length To 1 Step -1
            tReverseText = tReverseText & Mid(tText, i, 1)
        Next

        Return tReverseText
    End Function


    ''' <summary>
    ''' Keeps only the characters 0 to 9, in order, and converts them, so a1-b2.3 gives 123. Sign
    ''' and decimal point are dropped, and text without digits gives 0. Int parses the digit text to
    ''' a Double and CInt narrows it, so more digits than an Integer can hold make CInt throw an
    ''' OverflowException.
    ''' </summary>
    Public Function ExtractNumber(ByVal tString As String) As Integer
        If tString = "" Then Return 0

        Dim sNumb As String = ""
        Dim Ch As String

        For Each Ch In tString
            Select Case Ch
                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                    sNumb = sNumb & Ch
            End Select
        Next

        If sNumb = "" Then
            Return 0
        Else
            Return CInt(Int(sNumb))
        End If
    End Function


    'GetCommandLineArgs - VB Equiv. of C#'s Args(0) array
    Public Function GetCommandLineArgs() As String()
        ' Command returns the arguments after the program name as one string, which is split at
        ' every single space. Quoted arguments containing spaces are broken apart, two spaces in a
        ' row give an empty item, and an empty command line gives a one-element array holding an
        ' empty string.
        Dim cLine As String
        Dim items As String()
        Dim seperator As String = " "

        cLine = Command()
        items = cLine.Split(seperator.ToCharArray)

        Return items
    End Function


    ''' <summary>
    ''' Emits two uppercase hex digits per byte, high nibble first, by mapping each nibble to an
    ''' ASCII code: 0-9 to 48-57 and 10-15 to 65-70. For 171, low = 11 and high = (171 - 11) / 16 =
    ''' 10, which map to A and B, so the output is AB. An empty array gives an empty string.
    ''' </summary>
    Public Function ByteArrayToHexString(ByRef bInput() As Byte) As String
        Dim iNibbleLow As Integer, iNibbleHigh As Integer
        Dim i As Integer
        Dim iByte As Integer
        Dim sResult As String = ""

        For i = 0 To bInput.Length - 1
            iByte = bInput(i)

            'Split the number into two parts (nibbles)

            'decimal value of 4 LSBits of the byte
            iNibbleLow = iByte Mod 16

            'get HIGH 4 bits(nibble)
            iNibbleHigh = (iByte - iNibbleLow) / 16

            'convert to hexa value
            If iNibbleHigh >= 0 And iNibbleHigh <= 9 Then
                iNibbleHigh = iNibbleHigh + 48
            ElseIf iNibbleHigh >= 10 And iNibbleHigh <= 16 Then
                iNibbleHigh = ((iNibbleHigh + 65) - 10)
            End If

            'convert to hexa value
            If iNibbleLow >= 0 And iNibbleLow <= 9 Then
                iNibbleLow = iNibbleLow + 48
            ElseIf iNibbleLow >= 10 And iNibbleLow <= 16 Then
                iNibbleLow = ((iNibbleLow + 65) - 10)
            End If

            'Concate that number to the output hexastring
            sResult = sResult & Chr(iNibbleHigh) & Chr(iNibbleLow)
        Next

        ByteArrayToHexString = sResult
    End Function

    ''' <summary>
    ''' Reverses ByteArrayToHexString and accepts upper or lower case. Each pair of characters
    ''' becomes one byte, high digit first. For aB, a maps to 97 - 97 + 10 = 10 and B to 66 - 65 +
    ''' 10 = 11, so the byte is 10 * 16 + 11 = 171.
    ''' </summary>
    Public Function HexStringToByteArray(ByRef strInput As String) As Byte()
        Dim iBuff(0 To 1) As Integer
        Dim j As Integer
        Dim i As Integer
        Dim lLen As Integer

        ' The input is expected to have an even length so that every byte has its two digits.
        lLen = (strInput.Length / 2)
        Dim bResult((lLen - 1)) As Byte

        For i = 0 To lLen - 1
            For j = 0 To 1
                iBuff(j) = Asc(strInput((i * 2) + j))
                If iBuff(j) >= 48 And iBuff(j) <= 57 Then    '0-9
                    iBuff(j) = iBuff(j) - 48
                ElseIf iBuff(j) >= 65 And iBuff(j) <= 70 Then  'A-F
                    iBuff(j) = (iBuff(j) - 65) + 10
                ElseIf iBuff(j) >= 97 And iBuff(j) <= 102 Then   'a-f
                    iBuff(j) = (iBuff(j) - 97) + 10
                End If
            Next
            bResult(i) = CByte((iBuff(0) * 16) + iBuff(1))
        Next

        HexStringToByteArray = bResult
    End Function



    ''' <summary>
    ''' Maps each byte to one character with Chr. Values above 127 go through the current ANSI code
    ''' page, so StringToByteArray, which uses Asc, is the matching reverse only under the same code
    ''' page.
    ''' </summary>
    Public Function ByteArrayToString(ByRef bInput() As Byte) As String
        Dim lPtr As Long
        Dim sResult As String = ""

        For lPtr = LBound(bInput) To UBound(bInput)
            sResult = sResult & Chr(bInput(lPtr))
        Next

        ByteArrayToString = sResult
    End Function

    ''' <summary>
    ''' One byte per character through Asc. An empty string gives a zero-length array because the
    ''' upper bound is -1.
    ''' </summary>
    Public Function StringToByteArray(ByRef bInput As String) As Byte()
        Dim lPtr As Long
        Dim bResult(0 To (Len(bInput) - 1)) As Byte

        For lPtr = 1 To Len(bInput)
            bResult(lPtr - 1) = Asc(Mid(bInput, lPtr, 1))
        Next

        StringToByteArray = bResult
    End Function


    ''' <summary>
    ''' Same digit filter as ExtractNumber, but the digits are returned as text. Leading zeros
    ''' survive and there is no Integer limit: x007y gives 007, and text without digits gives an
    ''' empty string.
    ''' </summary>
    Public Function ExtractNumberFromString(ByVal tString As String) As String
        On Error Resume Next
        Dim ch As String
        Dim sNumb As String = ""

        ch = ""

        For i As Integer = 0 To tString.Length - 1
            ch = tString.Substring(i, 1)

            Select Case ch
                Case "1", "2", "3", "4", "5", "6", "7", "8", "9", "0"
                    sNumb = sNumb & ch
                Case Else
            End Select
        Next

        Return sNumb
    End Function


    'Check Luhn
    Public Function Luhn(ByVal CheckString As String) As Integer
        ' Returns the Luhn sum modulo 10, so 0 means the check digit fits, and returns -1 when
        ' IsNumeric rejects the text. Counting from the rightmost digit, odd places are added as
        ' they are, while even places are doubled and the digits of the product are added. For 18
        ' the reversed digits are 8 and 1: 8 + (1 * 2) = 10, and 10 mod 10 = 0.
        If Not IsNumeric(CheckString) Then Return -1

        Dim r As Integer = 0, iSum As Integer = 0
        Dim Strings As String, TempString As String = ""

        For Each Strings In StrReverse(CheckString)
            r = r + 1
            'Starting from the right and working leftwards
            'Is this place value even?
            If r Mod 2 = 0 Then
                Dim ch As String
                ' Doubling into a string lets the inner loop add the digits of a two-digit
                ' product; for example 7 * 2 = 14 contributes 1 + 4 = 5.
                TempString = CInt(Strings) * 2
                For Each ch In TempString
                    iSum = iSum + CInt(ch)
                Next
            Else
                'Odd place value
                iSum = iSum + CInt(Strings)
            End If
        Next

        Return (iSum Mod 10)
    End Function

    '------------------------------------
    'Utility for transfering data to the DB
    '------------------------------------
    Public Function IsNullStr(ByVal Value As String, Optional ByVal ReplaceString As String = "") As String
        ' In VB, Nothing compares equal to an empty string, so a Nothing value is caught by the
        ' first test and Equals is never called on it.
        If Value = "" OrElse Value.Equals(String.Empty) Then
            Return ReplaceString
        Else
            Return Value
        End If
    End Function

    ''' <summary>
    ''' Produces a whole SQL string literal, or the keyword NULL, for splicing into statement text.
    ''' Empty text, Nothing and a lone vbNullChar map to NULL. Embedded single quotes are replaced
    ''' by backticks rather than doubled, so it's is written as 'it`s' and reads back with the
    ''' backtick.
    ''' </summary>
    Public Function DBFormatStr(ByVal tString As String) As String
        On Error Resume Next

        If IsDBNull(tString) Or tString = "" Or tString = vbNullChar Then
            DBFormatStr = "NULL"
        Else
            DBFormatStr = "'" & tString.Replace("'", "`") & "'"
        End If
    End Function

    ''' <summary>
    ''' Returns a predicate tail with a leading space, to follow a column name. Column &amp;
    ''' DBFormatStrLike("ab") gives Column LIKE '%ab%', and empty input gives Column IS NULL.
    ''' Percent and underscore inside the value are left as they are, so they keep their wildcard
    ''' meaning.
    ''' </summary>
    Public Function DBFormatStrLike(ByVal tString As String) As String
        On Error Resume Next

        If IsDBNull(tString) Or tString = "" Or tString = vbNullChar Then
            DBFormatStrLike = " IS NULL"
        Else
            DBFormatStrLike = " LIKE '%" & tString.Replace("'", "`") & "%'"
        End If
    End Function


    ''' <summary>
    ''' Accepts a Guid, a string or Nothing. Nothing, Guid.Empty and an empty string become NULL.
    ''' Anything else is quoted through ToString, which for a Guid is the hyphenated 36-character
    ''' form.
    ''' </summary>
    Public Function DBFormatGuid(ByVal tGuid As Object) As String
        On Error Resume Next

        If tGuid Is Nothing OrElse tGuid.Equals(Guid.Empty) OrElse tGuid.Equals(String.Empty) Then
            Return "NULL"
        End If

        Return "'" & tGuid.ToString & "'"
    End Function

    ''' <summary>
    ''' Returns unquoted text in dd.MM.yyyy HH:mm:ss form, or date only with Truncate. The caller
    ''' adds quoting or a conversion call around it. A year-1 Date counts as empty through
    ''' Is_Nothing and returns NullValue, which callers can set to another literal.
    ''' </summary>
    Public Function DBFormatDate(ByVal tDate As Date, Optional ByVal Truncate As Boolean = False, Optional ByVal NullValue As String = "NULL") As String
        'CONVERT TO DATE
        'SQL Server             CONVERT(datetime, '<time>', 120)
        'ORACLE                 TO_DATE('<time>','dd.mm.yyyy hh24:mi:ss')
        'DATABASE NEUTRAL       dd.MM.yyyy HH:mm:ss

        If Is_Nothing(tDate) Then Return NullValue

        If Truncate Then
            Return Format(CDate(tDate), "dd.MM.yyyy")    'dd.mm.yyyy hh24:mi:ss
        Else
            Return Format(CDate(tDate), "dd.MM.yyyy HH:mm:ss")    'dd.mm.yyyy hh24:mi:ss
        End If
    End Function

    ''' <summary>
    ''' Parses the text with IsDate and CDate under the current culture and writes it back as a
    ''' TO_DATE call whose mask matches the .NET pattern. Nothing, the word NULL in any case, and
    ''' text that is not a date all give NULL. With Truncate, DateValue keeps only the date part.
    ''' </summary>
    Public Function DBFormatDateOracle(ByVal tDate As String, Optional ByVal Truncate As Boolean = False) As String
        If tDate Is Nothing OrElse tDate.ToUpper = "NULL" Then Return ("NULL")

        If IsDate(tDate) Then
            If Truncate Then
                Return ("TO_DATE('" & Format(DateValue(tDate), "dd.MM.yyyy") & "','dd.mm.yyyy')")    'dd.mm.yyyy hh24:mi:ss
            Else
                Return ("TO_DATE('" & Format(CDate(tDate), "dd.MM.yyyy HH:mm:ss") & "','dd.mm.yyyy hh24:mi:ss')")    'dd.mm.yyyy hh24:mi:ss
            End If
        Else
            Return ("NULL")
        End If
    End Function

    ''' <summary>
    ''' Same output for a nullable Date. Only a missing value gives NULL, so unlike DBFormatDate a
    ''' year-1 Date is written out as a real date.
    ''' </summary>
    Public Function DBFormatDateOracle(ByVal tDate As Nullable(Of Date), Optional ByVal Truncate As Boolean = False) As String
        If Not tDate.HasValue Then Return ("NULL")

        If Truncate Then
            Return ("TO_DATE('" & Format(tDate, "dd.MM.yyyy") & "','dd.mm.yyyy')")    'dd.mm.yyyy hh24:mi:ss
        Else
            Return ("TO_DATE('" & Format(tDate, "dd.MM.yyyy HH:mm:ss") & "','dd.mm.yyyy hh24:mi:ss')")    'dd.mm.yyyy hh24:mi:ss
        End If
    End Function

    ''' <summary>
    ''' Builds a CONVERT call with style 120, whose input form is yyyy-MM-dd HH:mm:ss. The date and
    ''' time halves come separately from DateValue and TimeValue and are joined with a space. Text
    ''' that is not a date, Nothing and NULL all give NULL.
    ''' </summary>
    Public Function DBFormatDateSQL(ByVal tDate As String) As String
        If tDate Is Nothing OrElse tDate.ToUpper = "NULL" Then Return ("NULL")

        If IsDate(tDate) Then
            Return ("CONVERT(datetime, '" & Format(DateValue(tDate), "yyyy-MM-dd") & " " & Format(TimeValue(tDate), "HH:mm:ss") & "', 120)")
        Else
            Return ("NULL")
        End If
    End Function

    ''' <summary>
    ''' Formats the Date as dd.MM.yyyy HH:mm:ss and passes that text to the string overload. The
    ''' result therefore depends on IsDate accepting that form under the current culture; when it
    ''' does not, NULL comes back.
    ''' </summary>
    Public Function DBFormatDateSQL(ByVal tDate As Date) As String
        Return DBFormatDateSQL(Format(tDate, "dd.MM.yyyy HH:mm:ss"))
    End Function


    ''' <summary>
    ''' Chooses the SQL dialect used by DBFormatYearBetween.
    ''' </summary>
    Public Enum eDatabaseType
        ORACLE
        SQLSERVER
    End Enum

    ''' <summary>
    ''' Builds DateField BETWEEN first AND last for the first and last calendar day of Year. Both
    ''' bounds come from parsing 01.01.Year and 31.12.Year with DateValue under the current culture,
    ''' so each bound is at midnight.
    ''' </summary>
    Public Function DBFormatYearBetween(ByVal DateField As String, ByVal Year As Integer, Optional ByVal DataType As eDatabaseType = eDatabaseType.ORACLE) As String
        Select Case DataType
            Case eDatabaseType.ORACLE
                Return String.Format("{0} BETWEEN {1} AND {2}", DateField, _
                                     DBFormatDateOracle(DateValue("01.01." & Year)), _
                                     DBFormatDateOracle(DateValue("31.12." & Year)))

            Case eDatabaseType.SQLSERVER
                Return String.Format("{0} BETWEEN {1} AND {2}", DateField, _
                                     DBFormatDateSQL(DateValue("01.01." & Year)), _
                                     DBFormatDateSQL(DateValue("31.12." & Year)))

            Case Else
                ' Reached only for an eDatabaseType value other than the two named members. The
                ' bounds are then the unquoted neutral text from DBFormatDate.
                Return String.Format("{0} BETWEEN {1} AND {2}", DateField, _
                                     DBFormatDate(DateValue("01.01." & Year)), _
                                     DBFormatDate(DateValue("31.12." & Year)))
        End Select
    End Function

    ''' <summary>
    ''' Returns tNullValue for Nothing, for non-numeric input and for zero, so 0 is treated as no
    ''' value. Other values become text under the current culture, and a comma decimal separator is
    ''' swapped for a period: 3,5 from a comma culture becomes 3.5.
    ''' </summary>
    Public Function DBFormatLong(ByVal tValue As Object, Optional ByVal tNullValue As String = "NULL") As String
        If IsNothing(tValue) OrElse (Not IsNumeric(tValue) OrElse tValue = 0) Then
            Return tNullValue
        Else
            Return ReplaceValue(tValue, ",", ".")
        End If
    End Function

    ''' <summary>
    ''' Renders a Boolean as the numeric literal 1 or 0.
    ''' </summary>
    Public Function DBFormatBool(ByVal tValue As Boolean) As String
        If tValue = True Then
            Return ("1")
        Else
            Return ("0")
        End If
    End Function

    ''' <summary>
    ''' Only 1 and true in any letter case give 1. Yes, -1, empty text and Nothing all give 0.
    ''' </summary>
    Public Function DBFormatBool(ByVal tValue As String) As String
        If tValue = "1" OrElse UCase(tValue) = "TRUE" Then
            Return ("1")
        Else
            Return ("0")
        End If
    End Function

    ''' <summary>
    ''' Only exactly 1 maps to 1; any other value, including -1 or 2, gives 0.
    ''' </summary>
    Public Function DBFormatBool(ByVal tValue As Integer) As String
        If tValue = 1 Then
            Return ("1")
        Else
            Return ("0")
        End If
    End Function


    ''' <summary>
    ''' Turns DBNull into an empty string, and a Guid into its text with Guid.Empty becoming empty.
    ''' Every other value, including Nothing, is returned unchanged rather than converted to a
    ''' string.
    ''' </summary>
    Public Function DBNullStr(ByVal tValue As Object) As Object
        If TypeOf tValue Is Guid Then
            If tValue Is DBNull.Value OrElse DirectCast(tValue, Guid) = Guid.Empty Then
                Return String.Empty
            End If

            Return tValue.ToString
        End If

        If tValue Is DBNull.Value Then
            Return ("")
        Else
            Return tValue
        End If
    End Function

    ''' <summary>
    ''' DBNull becomes Nothing, which a Date variable receives as its year-1 default and which
    ''' Is_Nothing then treats as empty. A string is parsed with DateValue, so any time part is
    ''' dropped; other values pass through unchanged.
    ''' </summary>
    Public Function DBNullDate(ByVal tValue As Object) As Object
        If (tValue Is DBNull.Value) Then
            Return Nothing
        ElseIf TypeOf tValue Is String Then
            Return (DateValue(tValue))
        Else
            Return tValue
        End If
    End Function

    ''' <summary>
    ''' Returns a boxed Integer 0 for DBNull, Nothing or anything IsNumeric rejects. Numeric values
    ''' come back as they arrived, so the string 12 stays a string and 2.5 is not rounded.
    ''' </summary>
    Public Function DBNullLong(ByVal tValue As Object) As Object
        If tValue Is DBNull.Value Or Not IsNumeric(tValue) Then
            Return (0)
        Else
            Return tValue
        End If
    End Function

    ''' <summary>
    ''' Same rule as DBNullLong, but numeric input goes through CDec, so numeric text is read under
    ''' the current culture.
    ''' </summary>
    Public Function DBNullDec(ByVal tValue As Object) As Decimal
        If tValue Is DBNull.Value Or Not IsNumeric(tValue) Then
            Return (0.0)
        Else
            Return CDec(tValue)
        End If
    End Function


    ''' <summary>
    ''' Checks in order. DBNull is False, and a Boolean is itself. The text true or false in any
    ''' case is that value. Anything else is True only when DBNullLong gives something equal to 1,
    ''' so 1, 1.0 and the string 1 are True, while 2, -1 and yes are False.
    ''' </summary>
    Public Function DBNullBool(ByVal tValue As Object) As Boolean
        If TypeOf tValue Is DBNull Then
            Return False
        End If
        If TypeOf tValue Is Boolean Then
            Return CBool(tValue)
        End If
        If TypeOf tValue Is String Then
            If UCase(tValue) = "TRUE" Then Return True
            If UCase(tValue) = "FALSE" Then Return False
        End If
        If DBNullLong(tValue) = 1 Then
            Return True
        End If

        Return False
    End Function


    '''<summary> 
    ''' Load available SQL Servers.
    ''' </summary> 
    ''' <returns>String Array</returns>
    Public Function GetAvailableSQLServers() As String()

        ' Drives the COM class registered under this ProgID through late binding.
        ' ListAvailableSQLServers returns a collection whose Count and 1-based Item are read
        ' through InvokeMember, and each name goes to slot index - 1 of an array grown one slot at
        ' a time. If the ProgID is not registered, CreateInstance throws and the Catch returns
        ' Nothing. An empty list never creates the array, so that case also returns Nothing.
        Const Application As String = "SQLDMO.Application"
        Dim sqlServers As String() = Nothing

        Try
            Dim sqlApp As Type
            Dim oInstance As Object
            Dim oSQLServers As Object

            sqlApp = Type.GetTypeFromProgID(Application)

            oInstance = Activator.CreateInstance(sqlApp)

            If oInstance Is Nothing Then
                Return Nothing
            End If

            oSQLServers = oInstance.GetType().InvokeMember("ListAvailableSQLServers", _
                                                            Reflection.BindingFlags.IgnoreCase Or _
                                                            Reflection.BindingFlags.InvokeMethod, _
                                                            System.Type.DefaultBinder, _
                                                            oInstance, Nothing, _
                                                            System.Globalization.CultureInfo.CurrentCulture)

            Dim serverCount As Integer
            serverCount = Convert.ToInt32(oSQLServers.GetType().InvokeMember("Count", _
                                                                            Reflection.BindingFlags.IgnoreCase Or Reflection.BindingFlags.GetProperty, _
                                                                            System.Type.DefaultBinder, _
                                                                            oSQLServers, Nothing, _
                                                                            System.Globalization.CultureInfo.CurrentCulture), _
                                          System.Globalization.CultureInfo.CurrentCulture)


            For index As Integer = 1 To serverCount
                ReDim Preserve sqlServers(index - 1)
                sqlServers(index - 1) = oSQLServers.GetType().InvokeMember("Item", _
                                                                            Reflection.BindingFlags.IgnoreCase Or Reflection.BindingFlags.InvokeMethod, _
                                                                            System.Type.DefaultBinder, _
                                                                            oSQLServers, New Object() {index}, _
                                                                            System.Globalization.CultureInfo.CurrentCulture)
            Next

            Return sqlServers

        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' The ParamArray already packs the arguments into an array, which is returned as it is. No
    ''' arguments give an empty array; only an explicit Nothing gives Nothing.
    ''' </summary>
    Public Function GetStringArray(ByVal ParamArray Strings As String()) As String()
        If Strings Is Nothing Then
            Return Nothing
        Else
            Return (Strings)
        End If
    End Function


    '------------------------------------
    'string padding functions
    '------------------------------------
    Public Function LPad(ByVal Text As String, ByVal Length As Integer, Optional ByVal ReplaceChar As String = " ") As String
        ' Pads on the left up to Length, so LPad("7", 3, "0") gives 007. Text longer than Length
        ' is cut to its first Length characters in both LPad and RPad, so LPad("12345", 3) gives
        ' 123. Each padding space is replaced by the whole ReplaceChar, so a two-character
        ' ReplaceChar makes the result longer than Length.
        Dim iSpaceString As String = ""

        If Len(Text) = Length Then
            LPad = Text
            Exit Function
        End If

        If Len(Text) > Length Then
            LPad = Mid(Text, 1, Length)
            Exit Function
        End If

        LPad = Replace(Space((Length - Len(Text))), " ", ReplaceChar) & Text
    End Function

    ''' <summary>
    ''' Mirror of LPad with the padding after the text: RPad("ab", 4, "-") gives ab--.
    ''' </summary>
    Public Function RPad(ByVal Text As String, ByVal Length As Integer, Optional ByVal ReplaceChar As String = " ") As String
        Dim iSpaceString As String = ""

        If Len(Text) = Length Then
            RPad = Text
            Exit Function
        End If

        If Len(Text) > Length Then
            RPad = Mid(Text, 1, Length)
            Exit Function
        End If

        RPad = Text & Replace(Space((Length - Len(Text))), " ", ReplaceChar)
    End Function


    ''' <summary>
    ''' Joins the values with comma and space, skipping Nothing, DBNull and values whose text is
    ''' empty. Each kept value gets a ", " prefix; Mid drops the first comma and Trim the space
    ''' after it. So ("a", Nothing, "", 5) builds ", a, 5" and returns "a, 5". Trim also strips
    ''' spaces at the outer ends of the first and last values.
    ''' </summary>
    Public Function GetStringWithCommas(ByVal ParamArray obj() As Object) As String
        If obj Is Nothing OrElse obj.Length <= 0 Then
            Return String.Empty
        End If

        Dim tString As String = ""

        For Each tVal As Object In obj
            If Not tVal Is Nothing Then
                If Not TypeOf tVal Is DBNull Then
                    If tVal.ToString <> "" Then
                        tString &= ", " & tVal.ToString
                    End If
                End If
            End If
        Next

        Return Trim(Mid(tString, 2))
    End Function

#Region "Colours"

    '------------------------------------
    'VBA COLOR/RGB Function replacements
    '------------------------------------
    Public Sub GetRBGFromCLRREF(ByVal clrref As Long, ByRef r As Long, ByRef g As Long, ByRef b As Long)
        ' Splits a Win32 COLORREF, laid out as 0x00BBGGRR with red in the lowest byte. For
        ' &H123456, b = &H12 = 18, g = &H34 = 52 and r = &H56 = 86. Integer division by 65536 or
        ' 256 shifts the wanted byte down, and And 255 masks it off.
        b = (clrref \ (256 * 256)) And 255
        g = (clrref \ 256) And 255
        r = clrref And 255
    End Sub

    ''' <summary>
    ''' Converts a COLORREF-style Long to a Color; the three-argument FromArgb fixes alpha at 255,
    ''' so the color is opaque.
    ''' </summary>
    Public Function RGBColor(ByVal tColor As Long) As Drawing.Color
        Dim r As Long, g As Long, b As Long

        GetRBGFromCLRREF(tColor, r, g, b)
        Return (Drawing.Color.FromArgb(CInt(r), CInt(g), CInt(b)))
    End Function

#End Region

#Region "System"

    '------------------------------------
    'Path utilities
    '------------------------------------
    Public Function pathIsRelative(ByVal iPath As String) As Boolean
        ' A path counts as absolute only when it contains :\, so a UNC path starting with two
        ' backslashes, a path with forward slashes or a bare drive such as C: is reported as
        ' relative.
        pathIsRelative = (iPath.IndexOf(":\") = -1)
    End Function

    ''' <summary>
    ''' Cuts Application.ExecutablePath at its last backslash, giving the program's folder without a
    ''' trailing backslash.
    ''' </summary>
    Public Function GetApplicationPath() As String
        Return (Application.ExecutablePath.Substring(0, Application.ExecutablePath.LastIndexOf("\")))
    End Function

    ''' <summary>
    ''' CreateDirectory also builds any missing parent folders. The result is always True; a failure
    ''' surfaces as an Exception whose message names the function, with the original message added
    ''' after a line feed.
    ''' </summary>
    Public Function CreatePath(ByVal tPath As String) As Boolean
        Try
            If Not System.IO.Directory.Exists(tPath) Then
                Dim di As System.IO.DirectoryInfo = System.IO.Directory.CreateDirectory(tPath)
            End If
            CreatePath = (True)
        Catch err As Exception
            Throw New Exception("Greška u funkciji Create_Path." & vbLf & err.Message)
        End Try
    End Function

    ''' <summary>
    ''' When the target exists and tExistQuestion is set, the user is asked first, and answering No
    ''' returns False without copying. With tExistQuestion False an existing target is overwritten
    ''' without asking. Errors are rethrown with the function name prefixed.
    ''' </summary>
    Public Function CopyFile(ByVal tFrom As String, ByVal tTo As String, Optional ByVal tExistQuestion As Boolean = True) As Boolean
        Try
            If (System.IO.File.Exists(tTo) And tExistQuestion) Then
                If (MsgBox("Datoteka " & tTo & " već postoji." & vbCrLf & vbCrLf & "Prebrisati postojeću datoteku?", MsgBoxStyle.YesNo, "Kopiranje datoteke...") = MsgBoxResult.No) Then
                    Return (False)
                End If
            End If
            System.IO.File.Copy(tFrom, tTo, True)

            Return (True)
        Catch err As Exception
            Throw New Exception("Greška u funkciji CopyFile." & vbLf & err.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns the text after the last backslash. Forward slashes are not treated as separators,
    ''' and a path ending in a backslash gives an empty string.
    ''' </summary>
    Public Function ExtractFileName(ByVal tPath As String) As String
        Try
            If tPath = "" Then
                Return ("")
            End If

            Dim tSubstr() As String = Split(tPath, "\")
            Return (tSubstr(tSubstr.Length - 1))
        Catch err As Exception
            Throw New Exception("Greška u funkciji ExtractFileName." & vbLf & err.Message)
        End Try
    End Function

    ''' <summary>
    ''' Deletes the folder with everything inside it, after an optional Yes/No prompt. A missing
    ''' folder shows an error box and returns False whatever tMessage is.
    ''' </summary>
    Public Function DeleteFolder(ByVal tPath As String, Optional ByVal tMessage As Boolean = True) As Boolean
        Try
            Dim di As New System.IO.DirectoryInfo(tPath)
            If (di.Exists) Then
                If (tMessage) Then
                    If (MsgBox("OBRISATI DIREKTORIJ " & tPath & " I SVE NJEGOVE POD-DIREKTORIJE?" & vbLf & vbLf & "UPOZORENJE: OPERACIJA BRIŠE I SVE DATOTEKE KOJE SE NALAZE U DIREKTORIJIMA!", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes) Then
                        Return (False)
                    End If
                End If
                di.Delete(True)
                Return (True)
            Else
                MsgBox("DIREKTORIJ " & tPath & " NE POSTOJI!", MsgBoxStyle.Critical)
                Return (False)
            End If
        Catch err As Exception
            Throw New Exception("Greška u funkciji DeleteFolder." & vbLf & err.Message)
        End Try
    End Function

    ''' <summary>
    ''' Asks for a name and creates that folder under tPath. Cancelling the InputBox returns an
    ''' empty string, which makes the call return Nothing.
    ''' </summary>
    Public Function NewFolder(ByVal tPath As String) As System.IO.DirectoryInfo
        Try
            Dim tNewFolder As String

            tNewFolder = InputBox("Naziv direktorija", "Novi direktorij...")
            If tNewFolder = "" Then
                Return Nothing
            End If

            Dim di As New System.IO.DirectoryInfo(tPath)
            Return di.CreateSubdirectory(tNewFolder)
        Catch err As Exception
            Throw New Exception("Greška u funkciji NewFolder." & vbLf & err.Message)
        End Try
    End Function

    ''' <summary>
    ''' Prompts with the current name filled in. It returns Nothing when the answer is empty or
    ''' equals the current name ignoring case, so a change of letter case alone is not applied.
    ''' </summary>
    Public Function RenameFolder(ByVal tPath As String) As System.IO.DirectoryInfo
        Try
            Dim di As New System.IO.DirectoryInfo(tPath)
            Dim tNewFolder As String
            Dim tNewPath As String

            tNewFolder = InputBox("Naziv direktorija", "Novi direktorij...", di.Name)
            If (tNewFolder = "" Or UCase(tNewFolder) = UCase(di.Name)) Then
                Return (Nothing)
            End If

            ' Keeps FullName up to the folder's own Name and appends the new name: FullName
            ' C:\data\old with Name old gives C:\data\new.
            tNewPath = Mid(di.FullName, 1, Len(di.FullName) - Len(di.Name)) & tNewFolder
            di.MoveTo(tNewPath)

            Return (New System.IO.DirectoryInfo(tNewPath))
        Catch err As Exception
            Throw New Exception("Greška u funkciji RenameFolder." & vbLf & err.Message)
        End Try
    End Function

#End Region

#Region "Image"

    ''' <summary>
    ''' Fits the image inside tWidth by tHeight while keeping its aspect ratio, scaling by whichever
    ''' side overflows more. For 800 x 600 into 400 x 400, 800 / 400 = 2 beats 600 / 400 = 1.5, so
    ''' the height becomes 600 * 400 / 800 = 300 and the width 400. An image already inside the box
    ''' is returned as the same instance unless tResizeToLarger is set, in which case smaller images
    ''' are scaled up.
    ''' </summary>
    Public Function ResizeImage(ByVal tImage As Image, ByVal tWidth As Integer, ByVal tHeight As Integer, Optional ByVal tResizeToLarger As Boolean = False) As Image
        Try
            If tImage Is Nothing Then
                Return Nothing
            End If

            Dim iheight As Integer, iwidth As Integer
            With tImage.Size
                iwidth = .Width
                iheight = .Height
            End With

            If iwidth <= tWidth And iheight <= tHeight And Not tResizeToLarger Then
                Return tImage
            End If

            If iwidth / tWidth >= iheight / tHeight Then
                iheight = iheight * tWidth / iwidth
                iwidth = tWidth
            Else
                iwidth = iwidth * tHeight / iheight
                iheight = tHeight
            End If

            ' Scaling always returns a new Bitmap, and the input image is not disposed here, so
            ' the caller then holds two images.
            Return New Bitmap(tImage, New Size(iwidth, iheight))
        Catch ex As Exception
            Throw New Exception("Greška u funkciji ResizeImage." & vbLf & ex.Message)
        End Try
    End Function

    Public Function ImageFromBase64String(ByVal ImageString As String) As Image
        Try
            If ImageString = "" Then
                Return Nothing
            End If

            Dim bytes As Byte()
            Dim img As Image = Nothing

            bytes = Convert.FromBase64String(ImageString)
            ' The MemoryStream is not closed here; an Image made by FromStream can keep reading
            ' its source stream for as long as the image lives.
            Dim ms As New System.IO.MemoryStream(bytes)
            Return (System.Drawing.Image.FromStream(ms))
        Catch ex As System.Exception
            Throw New Exception("Greška u funkciji ImageFromBase64String." & vbLf & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Always encodes as TIFF, whatever the image's original format, so the Base64 text holds a
    ''' TIFF file that ImageFromBase64String loads back. An image of Nothing gives an empty string.
    ''' </summary>
    Public Function ImageToBase64String(ByVal tImage As Image) As String
        Dim bytes As Byte()

        Try
            If tImage Is Nothing Then
                Return String.Empty
            End If

            Dim imgmem As New System.IO.MemoryStream
            tImage.Save(imgmem, System.Drawing.Imaging.ImageFormat.Tiff)
            ReDim bytes(0 To imgmem.Length - 1)
            ' Save leaves the position at the end, so the stream is rewound before its bytes are
            ' read into the array.
            imgmem.Position = 0
            imgmem.Read(bytes, 0, imgmem.Length)
            imgmem.Close()
            Return Convert.ToBase64String(bytes)
        Catch ex As Exception
            Throw New Exception("Greška u funkciji ImageToBase64String." & vbLf & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Nothing gives Nothing. Bytes in a format Image.FromStream does not recognise end in the
    ''' wrapped exception.
    ''' </summary>
    Public Function ImageFromByteArray(ByVal bytes() As Byte) As Image
        Try
            If bytes Is Nothing Then
                Return Nothing
            End If

            Dim ms As New System.IO.MemoryStream(bytes)
            Return (System.Drawing.Image.FromStream(ms))
        Catch ex As System.Exception
            Throw New Exception("Greška u funkciji ImageFromByteArray." & vbLf & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Serialises in the requested format and returns the whole buffer through ToArray, which does
    ''' not depend on the stream position.
    ''' </summary>
    Public Function ImageToByteArray(ByVal Img As Image, ByVal Format As Imaging.ImageFormat) As Byte()
        Try
            If Img Is Nothing Then Return Nothing

            Dim ms As New IO.MemoryStream
            Img.Save(ms, Format)
            Return ms.ToArray
        Catch ex As Exception
            Throw New Exception("Greška u funkciji ImageToByteArray." & vbLf & ex.Message)
        End Try
    End Function

#End Region


    '------------------------------------
    'DataGridView
    '------------------------------------
    Public Sub SelectDataGridView(ByVal TB As DataGridView)
        ' Sets Selected on every row of the grid; DeselectDataGridView below clears it the same
        ' way.
        Dim tRow As DataGridViewRow

        For Each tRow In TB.Rows
            tRow.Selected = True
        Next tRow
    End Sub

    Public Sub DeselectDataGridView(ByVal TB As DataGridView)
        Dim tRow As DataGridViewRow

        For Each tRow In TB.Rows
            tRow.Selected = False
        Next tRow
    End Sub

    ''' <summary>
    ''' Removes every column except the one bound to GUID and those whose DataPropertyName appears
    ''' in ExcludedColumns, both compared ignoring case. Walking from the last index down keeps the
    ''' indices still to be visited valid after each Remove.
    ''' </summary>
    Public Sub ClearDataGridViewColumns(ByVal dg As DataGridView, ByVal ParamArray ExcludedColumns As String())
        Dim bDelete As Boolean = True

        For i As Integer = dg.Columns.Count - 1 To 0 Step -1
            If UCase(dg.Columns(i).DataPropertyName) <> "GUID" Then
                bDelete = True

                For Each tCol As String In ExcludedColumns
                    If UCase(tCol) = UCase(dg.Columns(i).DataPropertyName) Then
                        bDelete = False
                        Exit For
                    End If
                Next

                If (bDelete = True) Then
                    dg.Columns.Remove(dg.Columns(i))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Kinds accepted by AddDataGridViewColumn. Date and Color both give a plain text column with
    ''' no extra styling.
    ''' </summary>
    Public Enum ColumnType
        Text
        [Date]
        Number
        Button
        Image
        Color
    End Enum

    ''' <summary>
    ''' Creates the column class matching tColumnType, applies caption, binding, width and cell
    ''' format, adds the column to the grid and returns it. Number columns are typed as Double and
    ''' right-aligned, so a format such as N2 applies to their values. Name is set only when tName
    ''' is given.
    ''' </summary>
    Public Function AddDataGridViewColumn(ByVal dg As DataGridView, ByVal tCaption As String, ByVal tDataPropertyName As String, Optional ByVal tWidth As Integer = 0, Optional ByVal tColumnType As ColumnType = ColumnType.Text, Optional ByVal tFormat As String = "", Optional ByVal tName As String = "") As DataGridViewColumn
        Dim tColumn As DataGridViewColumn = Nothing

        Select Case tColumnType
            Case ColumnType.Text
                tColumn = New DataGridViewTextBoxColumn
                tColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            Case ColumnType.Number
                tColumn = New DataGridViewTextBoxColumn
                tColumn.ValueType = GetType(Double)
                tColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            Case ColumnType.Date, ColumnType.Color
                tColumn = New DataGridViewTextBoxColumn

            Case ColumnType.Button
                tColumn = New DataGridViewButtonColumn

            Case ColumnType.Image
                tColumn = New DataGridViewImageColumn
        End Select

        With tColumn
            .HeaderText = tCaption
            .DataPropertyName = tDataPropertyName
            .Width = tWidth
            .DefaultCellStyle.Format = tFormat
            If tName <> "" Then .Name = tName
        End With

        dg.Columns.Add(tColumn)

        Return (tColumn)
    End Function

    ''' <summary>
    ''' Selects every row whose cell, in a column bound to tProperty (compared ignoring case),
    ''' equals tValue, and deselects all other rows, so several matches are all selected.
    ''' Object.Equals also compares type: a boxed Integer 5 does not match a Long 5 or the string 5.
    ''' </summary>
    Public Sub SelectDataGridViewRow(ByVal dg As DataGridView, ByVal tProperty As String, ByVal tValue As Object)
        If dg Is Nothing Then Exit Sub

        Dim bFound As Boolean = False
        Dim tCol As DataGridViewColumn

        For Each tRow As DataGridViewRow In dg.Rows
            bFound = False

            For Each tCol In tRow.DataGridView.Columns
                If UCase(tCol.DataPropertyName) = UCase(tProperty) Then
                    If (Object.Equals(tRow.Cells(tCol.Index).Value, tValue)) Then
                        bFound = True
                        Exit For
                    End If
                End If
            Next

            If (bFound = True) Then
                tRow.Selected = True
            Else
                tRow.Selected = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Finds the first column bound to tProperty and adds up its cells through DBNullLong, so
    ''' DBNull and non-numeric cells count as 0. Numeric text is added through late-bound
    ''' conversion. An unknown column or a Nothing grid gives 0.
    ''' </summary>
    Public Function SumDataGridViewColumn(ByVal dg As DataGridView, ByVal tProperty As String, Optional ByVal SelectedOnly As Boolean = False) As Double
        If dg Is Nothing Then Return (0.0)

        Dim ColIndex As Integer = -1
        Dim dVal As Double = 0.0

        For Each col As DataGridViewColumn In dg.Columns
            If (UCase(col.DataPropertyName) = UCase(tProperty)) Then
                ColIndex = col.Index
                Exit For
            End If
        Next

        If (ColIndex < 0) Then
            Return 0
        End If

        For Each row As DataGridViewRow In dg.Rows
            If SelectedOnly = True Then
                If row.Selected = True Then
                    dVal = dVal + DBNullLong(row.Cells(ColIndex).Value)
                End If
            Else
                dVal = dVal + DBNullLong(row.Cells(ColIndex).Value)
            End If
        Next

        Return (dVal)
    End Function

    ''' <summary>
    ''' Returns DefaultValue only for a DBNull cell. An unknown column and a Nothing row give
    ''' Nothing, and a cell whose Value is Nothing gives Nothing too. Only the first matching column
    ''' is read.
    ''' </summary>
    Public Function GetDataGridViewCellValue(ByVal row As DataGridViewRow, ByVal tProperty As String, Optional ByVal DefaultValue As Object = Nothing) As Object
        Dim tCol As DataGridViewColumn

        If row Is Nothing Then Return Nothing

        For Each tCol In row.DataGridView.Columns
            If UCase(tCol.DataPropertyName) = UCase(tProperty) Then
                If (TypeOf row.Cells(tCol.Index).Value Is DBNull) Then
                    Return (DefaultValue)
                Else
                    Return (row.Cells(tCol.Index).Value)
                End If
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Unlike the getter, writes to every column bound to tProperty, not only the first one.
    ''' </summary>
    Public Sub SetDataGridViewCellValue(ByVal row As DataGridViewRow, ByVal tProperty As String, ByVal tValue As Object)
        Dim tCol As DataGridViewColumn

        If row Is Nothing Then Exit Sub

        For Each tCol In row.DataGridView.Columns
            If UCase(tCol.DataPropertyName) = UCase(tProperty) Then
                row.Cells(tCol.Index).Value = tValue
            End If
        Next
    End Sub

    ''' <summary>
    ''' Colours the text in every column bound to tProperty; the style belongs to those cells only,
    ''' not to the column.
    ''' </summary>
    Public Sub SetDataGridViewCellForeColor(ByVal row As DataGridViewRow, ByVal tProperty As String, ByVal tColor As Color)
        Dim tCol As DataGridViewColumn

        If row Is Nothing Then Exit Sub

        For Each tCol In row.DataGridView.Columns
            If UCase(tCol.DataPropertyName) = UCase(tProperty) Then
                row.Cells(tCol.Index).Style.ForeColor = tColor
            End If
        Next
    End Sub

    ''' <summary>
    ''' Collects the tProperty value of every row, or of SelectedRows only, into a SortedList keyed
    ''' 1, 2, 3 in enumeration order, so the keys keep that order. Values are whatever
    ''' GetDataGridViewCellValue returns, including Nothing.
    ''' </summary>
    Public Function GetDataGridViewList(ByVal dg As DataGridView, ByVal tProperty As String, Optional ByVal JustSelected As Boolean = False) As SortedList
        Dim iList As New SortedList, i As Integer = 0, array As Object = Nothing

        If JustSelected Then
            array = dg.SelectedRows
        Else
            array = dg.Rows
        End If

        For Each tRow As DataGridViewRow In array
            i = i + 1
            iList.Add(i, GetDataGridViewCellValue(tRow, tProperty))
        Next

        Return iList
    End Function

    ''' <summary>
    ''' Same walk as GetDataGridViewList, but into a String array grown one row at a time, with
    ''' Convert.ToString turning Nothing into an empty string. With no rows the array is never
    ''' allocated, so Nothing is returned rather than an empty array.
    ''' </summary>
    Public Function GetDataGridViewListArray(ByVal dg As DataGridView, ByVal tProperty As String, Optional ByVal JustSelected As Boolean = False) As String()
        Dim Strings() As String = Nothing, i As Integer = 0, array As Object = Nothing

        If JustSelected Then
            array = dg.SelectedRows
        Else
            array = dg.Rows
        End If

        For Each tRow As DataGridViewRow In array
            ReDim Preserve Strings(i)
            Strings(i) = Convert.ToString(GetDataGridViewCellValue(tRow, tProperty))
            i = i + 1
        Next

        Return Strings
    End Function

    ''' <summary>
    ''' Walks Cells in column index order, which can differ from the on-screen order when
    ''' DisplayIndex has been changed. Returns Nothing when every column is hidden.
    ''' </summary>
    Public Function GetFirstRowVisibleCell(ByVal row As DataGridViewRow) As DataGridViewCell
        For Each cell As DataGridViewCell In row.Cells
            If cell.Visible Then
                Return cell
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Builds a SELECT column list from the bound columns in index order, each prefixed with
    ''' SelectAlias and a dot when one is given. Alias t with columns bound to id and name gives
    ''' t.id,t.name. Unbound columns are skipped, and Mid drops the leading comma.
    ''' </summary>
    Public Function GetDataGridPropertySelectString(ByVal DG As DataGridView, Optional ByVal SelectAlias As String = "") As String
        Dim tProperties As String = ""
        Dim tAlias As String = ""

        If Trim(SelectAlias) <> "" Then
            tAlias = SelectAlias & "."
        End If

        For i As Integer = 0 To DG.Columns.Count - 1
            If DG.Columns.Item(i).DataPropertyName IsNot Nothing AndAlso UCase(DG.Columns.Item(i).DataPropertyName) <> "" Then
                tProperties = tProperties & "," & tAlias & DG.Columns.Item(i).DataPropertyName
            End If
        Next

        If tProperties <> "" Then
            tProperties = Mid(tProperties, 2)
        End If

        Return tProperties
    End Function

    ''' <summary>
    ''' Reads the column bound to guid (any case) in the first entry of SelectedRows. The grid is
    ''' expected to have such a column, because the cell lookup returns Nothing when none is bound.
    ''' </summary>
    Public Function GetDataGridViewSelectedGuid(ByVal TB As DataGridView) As String
        If TB Is Nothing OrElse TB.SelectedRows.Count <= 0 Then Return String.Empty

        Return GetDataGridViewCellValue(TB.SelectedRows.Item(0), "guid").ToString
    End Function

    '------------------------------------
    'ListBox (WinForms) - not workind with list bound to datasource 
    '------------------------------------
    Public Function MoveSelectedItem(ByVal List As ListBox, ByVal MoveDirection As Integer) As Object
        ' Moves the single selected item by MoveDirection places (negative moves up) by removing
        ' it and inserting it at the new index, then selects it again. Returns the item, or
        ' Nothing when the selection is not exactly one item or the item already sits at the end
        ' it is moving toward. Errors are shown through Message.
        Try
            If (List.SelectedItems.Count <> 1) Then Return Nothing

            Dim Indx As Integer = List.SelectedIndices(0)

            If (MoveDirection < 0 And Indx = 0) Or (MoveDirection > 0 And Indx = List.Items.Count - 1) Then Return Nothing

            'Pamti objekt, izbacuje ga i ubacuje na novu poziciju
            Dim objItem As Object = List.Items(Indx)
            List.Items.RemoveAt(Indx)
            List.Items.Insert(Indx + MoveDirection, objItem)
            List.SetSelected(Indx + MoveDirection, True)

            Return objItem
        Catch ex As Exception
            Message(ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Copies the items into a VB Collection, whose indexes start at 1. On an error, Message shows
    ''' it and Nothing is returned.
    ''' </summary>
    Public Function ListToCollection(ByVal List As ListBox) As Collection
        Try
            Dim tCollection As New Collection, obj As Object

            For Each obj In List.Items
                tCollection.Add(obj)
            Next

            Return tCollection

        Catch ex As Exception
            Message(ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Appends to the existing items without clearing them first.
    ''' </summary>
    Public Sub CollectionToList(ByVal List As ListBox, ByVal Coll As Collection)
        Try
            Dim obj As Object
            For Each obj In Coll
                List.Items.Add(obj)
            Next
        Catch ex As Exception
            Message(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Removes each list item that Equals any member of Coll. Walking indexes downward keeps
    ''' RemoveAt from shifting items not yet checked, and Exit For stops comparing once the item at
    ''' index is gone.
    ''' </summary>
    Public Sub RemoveItemsFromList(ByVal List As ListBox, ByVal Coll As Collection)
        Try
            Dim obj As Object, index As Integer
            For index = List.Items.Count - 1 To 0 Step -1
                For Each obj In Coll
                    If (List.Items(index).Equals(obj)) Then
                        List.Items.RemoveAt(index)
                        Exit For
                    End If
                Next
            Next
        Catch ex As Exception
            Message(ex)
        End Try
    End Sub

    '------------------------------------
    'Xml Encoding/Decoding
    '------------------------------------
    Public Function AddXMLTag(ByVal tTag As String, ByVal tValue As String) As String
        ' Wraps tValue in an element named tTag without escaping, so any markup characters in
        ' tValue become part of the XML; MaskXMLChars produces escaped text.
        Return String.Format("<{0}>{1}</{0}>", tTag, tValue)
    End Function

    Public Function AddXMLHeader(ByVal TableName As String) As String
        ' AddXMLHeader and AddXMLFooter open and close the same two elements, root and then
        ' TableName, so both need the same name around the content built between them.
        Return String.Format("<root><{0}>", TableName)
    End Function

    Public Function AddXMLFooter(ByVal TableName As String) As String
        Return String.Format("</{0}></root>", TableName)
    End Function

    Public Function ReplaceXMLChars(ByVal tXML As String) As String
        'This function is kind of logical, tries to handle html tags present
        'in a xml well-formed document, and to translate all other with a tag
        'decoding so you can display them, and not have user's interface messing
        'with the look of your applications (after all screen space could be preserved and
        'overall familiarity with the input is increased -- obvious goal to achieve
        'in windows xp ui) -- though VB6 tolerates quiet well somewhat malformed xml
        '(still!), VB.net uses more standardized validation (all in name of the .net framework),
        'which will cause exceptions to be invoked with simple '<br>' tags which may happen to appear,
        'while they appear as html constructs  (even the most acquainted users will probably
        'sooner or later appear one in the middle of editing xml fields or any other fields via the table grids)

        Dim tChar As String
        Dim tNextChar As String
        Dim tNChar As String
        Dim tResult As String
        Dim tNewXML As String = ""  'Remember VB6 functions dont like multiline newlines

        ' The placeholders &010; and &013; are turned back into line feed and carriage return
        ' before the scan.
        tNewXML = tXML.Replace("&010;", vbLf).Replace("&013;", vbCr)

        ' osnovno uhvatiti bar par tipova tagova (<em>napomena</em>)
        tChar = ""
        tNextChar = ""
        tNChar = ""
        tResult = ""

        ' tNextChar carries the previously emitted text (the string &lt; after a replacement), and
        ' tNChar the next input character, which is empty at the last position.
        For i As Integer = 1 To Len(tNewXML)
            If i < Len(tNewXML) Then
                tNChar = Mid(tNewXML, i + 1, 1)
            Else
                tNChar = ""
            End If

            tChar = Mid(tNewXML, i, 1)
            ' A '<' is kept only when it is the first character, comes directly after '>', or
            ' is followed by '/'. Every other '<' becomes &lt;. So "1<2" gives "1&lt;2", while
            ' "<a><b>x</b></a>" passes through unchanged.
            If tNextChar <> "" AndAlso (tChar = "<" And Not tNextChar = ">" And Not tNChar = "/") Then tChar = "&lt;"

            ' Only < is ever rewritten here; >, & and quotes pass through unchanged.
            tResult = tResult & tChar

            ' kraj tagova
            tNextChar = tChar
        Next

        Return tResult
    End Function

    ''' <summary>
    ''' Escapes text for use as XML content. With QuickFormatting every &lt; and &gt; is escaped as
    ''' well. Otherwise &lt; goes through the same keep-or-escape rule as ReplaceXMLChars, so simple
    ''' tags survive, and &gt; is left alone. On the default path, a&lt;b &amp; c gives a&amp;lt;b
    ''' &amp;amp; c.
    ''' </summary>
    Public Function MaskXMLChars(ByVal tXML As String, Optional ByVal QuickFormatting As Boolean = False) As String
        Dim tChar As String
        Dim tNextChar As String
        Dim tNChar As String
        Dim tResult As String
        Dim tNewXML As String = ""  'Remember VB6 functions dont like multiline newlines

        ' & is escaped first. If it were done later, the entities added below would turn into
        ' &amp;apos; and &amp;quot;.
        tNewXML = tXML.Replace("&", "&amp;")
        tNewXML = tNewXML.Replace("'", "&apos;")
        tNewXML = tNewXML.Replace("""", "&quot;")

        If QuickFormatting Then
            tNewXML = tNewXML.Replace("<", "&lt;").Replace(">", "&gt;")
            Return (tNewXML)
        End If

        ' osnovno uhvatiti bar par tipova tagova (<em>napomena</em>)
        tChar = ""
        tNextChar = ""
        tNChar = ""
        tResult = ""

        For i As Integer = 1 To Len(tNewXML)
            If i < Len(tNewXML) Then
                tNChar = Mid(tNewXML, i + 1, 1)
            Else
                tNChar = ""
            End If

            tChar = Mid(tNewXML, i, 1)
            If tNextChar <> "" AndAlso (tChar = "<" And Not tNextChar = ">" And Not tNChar = "/") Then tChar = "&lt;"

            tResult = tResult & tChar

            ' kraj tagova
            tNextChar = tChar
        Next

        Return tResult
    End Function


    ''' <summary>
    ''' Serialises a copy of the table, wrapped in a DataSet named dataset, into an XmlDocument
    ''' through GetXml. The copy is needed because a DataTable can belong to only one DataSet, and
    ''' Tables.Add throws for a table that already has one. GetXml writes the rows without the
    ''' schema, so column types are not carried.
    ''' </summary>
    Public Function DataTable2XML(ByVal Table As System.Data.DataTable) As System.Xml.XmlDocument
        Dim newDS As New System.Data.DataSet
        Dim newDT As System.Data.DataTable = Table.Copy
        newDS.DataSetName = "dataset"
        newDS.Tables.Add(newDT)

        Dim datasetDOM As New System.Xml.XmlDocument
        datasetDOM.LoadXml(newDS.GetXml)

        'XML is in DOM datasetDOM

        Return (datasetDOM)
    End Function

    ''' <summary>
    ''' Returns the InnerText of the first node matching xpath under node. A Nothing node gives an
    ''' empty string even when DefaultValue is set, while a missing match gives DefaultValue.
    ''' </summary>
    Public Function ExtractNodeText(ByVal node As System.Xml.XmlNode, ByVal xpath As String, Optional ByVal DefaultValue As String = "") As String
        If node Is Nothing Then Return String.Empty

        If node.SelectSingleNode(xpath) Is Nothing Then
            If DefaultValue <> "" Then
                Return DefaultValue
            End If

            Return String.Empty
        End If

        Return node.SelectSingleNode(xpath).InnerText
    End Function

    ''' <summary>
    ''' Returns the attribute's text, or an empty string when the node or the attribute is missing,
    ''' so an absent attribute and an empty one look the same.
    ''' </summary>
    Public Function ExtractNodeAtr(ByVal node As System.Xml.XmlNode, ByVal Attribute As String) As String
        If node Is Nothing Then Return String.Empty
        If node.Attributes(Attribute) Is Nothing Then Return String.Empty

        Return node.Attributes(Attribute).InnerText
    End Function


    '------------------------------------
    'DataTable/DataRow/DataColumn
    '------------------------------------
    Public Enum eNativeColType
        ''' <summary>
        ''' Coarse column categories; NativeDataColType picks one, and the DBNull cleaners use it to
        ''' choose a replacement value.
        ''' </summary>
        Text
        Number
        [Date]
        Guid
        [Byte]
    End Enum

    ''' <summary>
    ''' Classifies a column by the upper-cased full name of its type, with Boolean counted as
    ''' Number. A type not listed, such as TimeSpan or Object, leaves the Select without a Return,
    ''' so the function yields the enum's default member, Text.
    ''' </summary>
    Public Function NativeDataColType(ByVal col As DataColumn) As eNativeColType
        Select Case UCase(col.DataType.ToString)
            Case "SYSTEM.BOOLEAN"
                Return (eNativeColType.Number)

            Case "SYSTEM.DECIMAL", "SYSTEM.DOUBLE", "SYSTEM.SINGLE" _
               , "SYSTEM.INT16", "SYSTEM.INT32", "SYSTEM.INT64" _
               , "SYSTEM.UINT16", "SYSTEM.UINT32", "SYSTEM.UINT64"
                Return (eNativeColType.Number)

            Case "SYSTEM.CHAR", "SYSTEM.STRING"
                Return (eNativeColType.Text)

            Case "SYSTEM.DATETIME"
                Return (eNativeColType.Date)

            Case "SYSTEM.GUID"
                Return (eNativeColType.Guid)

            Case "SYSTEM.BYTE", "SYSTEM.SBYTE" _
               , "SYSTEM.BYTE[]"
                Return (eNativeColType.Byte)

        End Select
    End Function

    ''' <summary>
    ''' Copies the ParamArray into a fresh array and adds it as one row, matching values to columns
    ''' by position. With no values nothing is added and Nothing is returned.
    ''' </summary>
    Public Function AddDataRow(ByRef tb As DataTable, ByVal ParamArray tValues() As Object) As DataRow
        If tValues.Length = 0 Then Return Nothing

        Dim tVals(0 To tValues.Length - 1) As Object

        For i As Integer = 0 To tValues.Length - 1
            tVals(i) = tValues(i)
        Next

        Return (tb.Rows.Add(tVals))
    End Function

    ''' <summary>
    ''' Adds one row per value, with that value in every column: for a two-column table, ("a", "b")
    ''' adds a,a and b,b. The same tVals array is reused for each row because Rows.Add copies the
    ''' values into the new row.
    ''' </summary>
    Public Sub AddDataRowMulti(ByRef tb As DataTable, ByVal ParamArray tValues() As Object)
        If tValues.Length = 0 Then Exit Sub

        Dim tVals(0 To tb.Columns.Count - 1) As Object

        For i As Integer = 0 To tValues.Length - 1
            For j As Integer = 0 To tb.Columns.Count - 1
                tVals(j) = tValues(i)
            Next

            tb.Rows.Add(tVals)
        Next
    End Sub

    ''' <summary>
    ''' Replaces DBNull in place by column category: an empty string for text, 0 for numbers and
    ''' Booleans, Guid.Empty for Guids. Date and Byte columns keep their DBNull. Each assignment is
    ''' an ordinary edit, so unchanged rows become Modified. The same table instance is returned.
    ''' </summary>
    Public Function RemoveDataTableDBNull(ByVal tb As DataTable) As DataTable
        If tb Is Nothing Then Return Nothing

        For Each col As DataColumn In tb.Columns
            For Each row As DataRow In tb.Rows
                If TypeOf row(col) Is DBNull Then
                    Select Case NativeDataColType(col)
                        Case eNativeColType.Text
                            row(col) = String.Empty
                        Case eNativeColType.Number
                            row(col) = 0
                        Case eNativeColType.Guid
                            row(col) = Guid.Empty
                    End Select
                End If
            Next
        Next

        Return (tb)
    End Function


    ''' <summary>
    ''' Applies the same replacements as RemoveDataTableDBNull to this one row, using its table's
    ''' columns.
    ''' </summary>
    Public Function RemoveDataRowDBNull(ByVal row As DataRow) As DataRow
        If row Is Nothing Then Return Nothing

        For Each col As DataColumn In row.Table.Columns
            If TypeOf row(col) Is DBNull Then
                Select Case NativeDataColType(col)
                    Case eNativeColType.Text
                        row(col) = String.Empty
                    Case eNativeColType.Number
                        row(col) = 0
                    Case eNativeColType.Guid
                        row(col) = Guid.Empty
                End Select
            End If
        Next

        Return (row)
    End Function


    ''' <summary>
    ''' Appends a new row to TargetTable holding the value of every source column whose name also
    ''' exists in the target. Target columns without a source counterpart keep their defaults.
    ''' Returns the added row.
    ''' </summary>
    Public Function CopyDataRow(ByRef row As DataRow, ByRef TargetTable As DataTable) As System.Data.DataRow
        Dim tValues(0 To row.Table.Columns.Count - 1) As Object
        Dim tDRow As DataRow = TargetTable.NewRow

        For Each col As DataColumn In row.Table.Columns
            If Not TargetTable.Columns(col.ColumnName) Is Nothing Then
                tDRow(col.ColumnName) = row(col)
            End If
        Next

        TargetTable.Rows.Add(tDRow)
        Return (tDRow)
    End Function

    ''' <summary>
    ''' Same name-matched copy as CopyDataRow, but into an existing row, which stays where it is.
    ''' </summary>
    Public Function UpdateDataRow(ByRef SourceRow As DataRow, ByRef TargetRow As DataRow) As System.Data.DataRow
        For Each col As DataColumn In SourceRow.Table.Columns
            If Not TargetRow.Table.Columns(col.ColumnName) Is Nothing Then
                TargetRow(col.ColumnName) = SourceRow(col)
            End If
        Next

        Return (TargetRow)
    End Function


    ''' <summary>
    ''' Renames the columns of the table itself, not of a copy, and returns that table.
    ''' </summary>
    Public Function SetColumnNamesLCase(ByRef tb As DataTable) As DataTable
        For Each col As DataColumn In tb.Columns
            col.ColumnName = LCase(col.ColumnName)
        Next

        Return (tb)
    End Function

    ''' <summary>
    ''' Renames the columns of the whole table the row belongs to, not just for this row.
    ''' </summary>
    Public Function SetColumnNamesLCase(ByRef row As DataRow) As DataRow
        If row Is Nothing Then Return Nothing

        For Each col As DataColumn In row.Table.Columns
            col.ColumnName = LCase(col.ColumnName)
        Next

        Return (row)
    End Function

    ''' <summary>
    ''' Upper-case counterparts of the SetColumnNamesLCase overloads, with the same in-place effect.
    ''' </summary>
    Public Function SetColumnNamesUCase(ByRef tb As DataTable) As DataTable
        For Each col As DataColumn In tb.Columns
            col.ColumnName = UCase(col.ColumnName)
        Next

        Return (tb)
    End Function

    Public Function SetColumnNamesUCase(ByRef row As DataRow) As DataRow
        For Each col As DataColumn In row.Table.Columns
            col.ColumnName = UCase(col.ColumnName)
        Next

        Return (row)
    End Function


    ''' <summary>
    ''' Writes Value into ColumnName on every row except Deleted ones, whose values can no longer be
    ''' set.
    ''' </summary>
    Public Function FillDataColumnWithValue(ByRef tb As DataTable, ByVal ColumnName As String, ByVal Value As Object) As DataTable
        If tb Is Nothing Then Return Nothing

        For Each row As DataRow In tb.Rows
            If row.RowState <> DataRowState.Deleted Then
                row(ColumnName) = Value
            End If
        Next

        Return (tb)
    End Function


    ''' <summary>
    ''' Returns the value as text, or an empty string for a Nothing row, an unknown column or
    ''' DBNull.
    ''' </summary>
    Public Function ColumnString(ByVal row As DataRow, ByVal ColumnName As String) As String
        If row Is Nothing OrElse row.Table.Columns(ColumnName) Is Nothing OrElse TypeOf row(ColumnName) Is DBNull Then
            Return String.Empty
        End If

        Return row(ColumnName).ToString
    End Function


    ''' <summary>
    ''' Select Distinct (unique) records from the DataTable
    ''' </summary>
    ''' <param name="SourceTable"></param>
    ''' <param name="FieldNames">The columns to consider while searching for unique records</param>
    ''' <returns></returns>
    Public Function SelectDistinct(ByVal SourceTable As DataTable, ByVal ParamArray FieldNames() As String) As DataTable
        ' Sorts the rows by all FieldNames through Select, so equal rows end up next to each
        ' other. A row is kept only when its values differ from the last kept row, so only the
        ' first row of each run is copied. lastValues starts as Nothing in every slot, which
        ' fieldValuesAreEqual treats as different, so the first row is always kept. The result has
        ' only the FieldNames columns, typed as in the source.
        If FieldNames Is Nothing OrElse FieldNames.Length = 0 Then Throw New ArgumentNullException("FieldNames")

        Dim lastValues(FieldNames.Length - 1) As Object
        Dim newTable As New DataTable

        'Add Columns
        For Each fieldName As String In FieldNames
            newTable.Columns.Add(fieldName, SourceTable.Columns(fieldName).DataType)
        Next

        For Each dRow As DataRow In SourceTable.Select("", String.Join(", ", FieldNames))
            If Not fieldValuesAreEqual(lastValues, dRow, FieldNames) Then
                newTable.Rows.Add(createRowClone(dRow, newTable.NewRow, FieldNames))
                setLastValues(lastValues, dRow, FieldNames)
            End If
        Next

        Return newTable
    End Function

    ''' <summary>
    ''' True only when every field Equals its stored value. DBNull equals DBNull, so rows with nulls
    ''' in the same places are merged.
    ''' </summary>
    Private Function fieldValuesAreEqual(ByVal lastValues As Object(), ByVal currentRow As DataRow, ByVal fieldNames() As String) As Boolean
        Dim areEqual As Boolean = True

        For i As Integer = 0 To fieldNames.Length - 1
            If lastValues(i) Is Nothing OrElse Not lastValues(i).Equals(currentRow(fieldNames(i))) Then
                areEqual = False
                Exit For
            End If
        Next

        Return areEqual
    End Function

    ''' <summary>
    ''' Copies just the listed fields into newRow; adding the row to its table is left to the
    ''' caller.
    ''' </summary>
    Private Function createRowClone(ByVal sourceRow As DataRow, ByVal newRow As DataRow, ByVal fieldNames() As String) As DataRow
        For Each field As String In fieldNames
            newRow(field) = sourceRow(field)
        Next

        Return (newRow)
    End Function

    ''' <summary>
    ''' Stores the kept row's values for comparison with the next sorted row.
    ''' </summary>
    Private Sub setLastValues(ByVal lastValues As Object(), ByVal sourceRow As DataRow, ByVal fieldNames() As String)
        For i As Integer = 0 To fieldNames.Length - 1
            lastValues(i) = sourceRow(fieldNames(i))
        Next
    End Sub


    '------------------------------------
    'Sys Events/Messages Handling
    '------------------------------------
    Public Property MessageTitle() As String
        Get
            ' Module-wide caption read by Message; setting it once applies to every error box
            ' these helpers show.
            Return _MessageTitle
        End Get
        Set(ByVal value As String)
            _MessageTitle = value
        End Set
    End Property
    Private _MessageTitle As String = ""

    ''' <summary>
    ''' Shows the message, source, stack trace and optional extra text in one critical box. A given
    ''' tError gets an extra line feed so a blank line sets it apart.
    ''' </summary>
    Public Sub Message(ByVal ex As Exception, Optional ByVal tError As String = "")
        If tError <> "" Then
            tError = vbLf & tError
        End If
        MsgBox(ex.Message & vbLf & ex.Source & vbLf & ex.StackTrace & vbLf & tError, MsgBoxStyle.Critical, _MessageTitle)
    End Sub

    ''' <summary>
    ''' Sets Selected on every ListView item; ListCheckAll below does the same for Checked. Errors
    ''' go to Message.
    ''' </summary>
    Public Sub ListSelectAll(ByVal tList As ListView, Optional ByVal tSelect As Boolean = True)
        Try
            If tList.Items.Count <= 0 Then Exit Sub

            For Each tItem As ListViewItem In tList.Items
                tItem.Selected = tSelect
            Next tItem
        Catch ex As Exception
            Message(ex)
        End Try
    End Sub

    Public Sub ListCheckAll(ByVal tList As ListView, Optional ByVal tCheck As Boolean = True)
        Try
            If tList.Items.Count <= 0 Then Exit Sub

            For Each tItem As ListViewItem In tList.Items
                tItem.Checked = tCheck
            Next tItem
        Catch ex As Exception
            Message(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets Checked on each root node and, through NodeCheckAll2, on every descendant, depth first.
    ''' Each change raises the tree's check events, so their handlers run once per node.
    ''' </summary>
    Public Sub TreeCheckAll(ByVal Tree As TreeView, Optional ByVal tSelect As Boolean = True)
        Try
            For Each Node As TreeNode In Tree.Nodes
                Node.Checked = tSelect
                NodeCheckAll2(Node, tSelect)
            Next Node

        Catch ex As Exception
            Message(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Changes only the descendants; the node passed in keeps its own Checked state.
    ''' </summary>
    Public Sub NodeCheckAll(ByVal Node As TreeNode, Optional ByVal tSelect As Boolean = True)
        Try
            For Each ch As TreeNode In Node.Nodes
                ch.Checked = tSelect
                NodeCheckAll2(ch, tSelect)
            Next

        Catch ex As Exception
            Message(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Recurses once per tree level, so the call depth equals the depth of the subtree.
    ''' </summary>
    Private Sub NodeCheckAll2(ByVal Node As TreeNode, Optional ByVal tSelect As Boolean = True)
        Try
            For Each ch As TreeNode In Node.Nodes
                ch.Checked = tSelect
                NodeCheckAll2(ch, tSelect)
            Next
        Catch ex As Exception
            Message(ex)
        End Try
    End Sub

#Region "EmbeddedControls"

#Region "Controls"

    ''' <summary>
    ''' Looks for a control by Name. It first tries the form's direct children through the Controls
    ''' key lookup, then searches depth first inside every child that has a Controls property. The
    ''' first match wins. Any error, including one from late binding, returns Nothing.
    ''' </summary>
    Public Function GetControlByName(ByVal Form As Windows.Forms.Form, ByVal Name As String) As Object
        Try
            Dim obj As Object = Nothing

            obj = Form.Controls(Name)

            If obj IsNot Nothing Then
                Return obj
            End If

            For Each objContainer As Object In Form.Controls
                If objContainer.GetType().GetProperty("Controls") IsNot Nothing Then
                    obj = GetControlByName2(objContainer, Name)
                    If obj IsNot Nothing Then
                        Return obj
                    End If
                End If
            Next

            Return Nothing
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ' recursive search through a container's controls
    Private Function GetControlByName2(ByVal obj As Object, ByVal Name As String) As Object
        ' Late-bound counterpart of GetControlByName for any object with a Controls property, so
        ' containers other than a Form can be searched the same way.
        Try
            Dim tObj As Object = Nothing

            tObj = obj.Controls(Name)

            If tObj IsNot Nothing Then
                Return tObj
            End If

            For Each objContainer As Object In obj.Controls
                If objContainer.GetType().GetProperty("Controls") IsNot Nothing Then
                    tObj = GetControlByName2(objContainer, Name)
                    If tObj IsNot Nothing Then
                        Return tObj
                    End If
                End If
            Next

            Return Nothing
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

#End Region

#End Region

#Region "Compression"

    '-----------------------------------------
    'useful when compressed request/response
    'gets transmitted over http
    '-----------------------------------------

    Public Function CompressBytes(ByVal Bytes() As Byte) As Byte()
        ' Gzips the whole array into a MemoryStream. The gzip stream is opened with leaveOpen set,
        ' and Close flushes its last block and trailer, so ms.ToArray has to come after Close to
        ' get a complete archive.
        Dim ces As System.IO.Compression.GZipStream = Nothing
        Dim ms As New System.IO.MemoryStream

        ces = New System.IO.Compression.GZipStream(ms, System.IO.Compression.CompressionMode.Compress, True)
        ces.Write(Bytes, 0, Bytes.Length)
        ces.Close()
        Return ms.ToArray
    End Function

    ''' <summary>
    ''' Decompresses twice. The first pass reads 100 bytes at a time into a scratch buffer only to
    ''' count the output length. The second pass, on a fresh stream over the same input, reads into
    ''' an array of exactly that size. Empty output gives a zero-length array.
    ''' </summary>
    Public Function DecompressBytes(ByVal CompressedBytes() As Byte) As Byte()
        Dim ms As New System.IO.MemoryStream(CompressedBytes)
        Dim ces As System.IO.Compression.GZipStream = Nothing

        ces = New System.IO.Compression.GZipStream(ms, System.IO.Compression.CompressionMode.Decompress)

        Dim totalBytes As Integer = 0, buffer(0 To 4096) As Byte, decompressedLength As Integer = 0, readed As Integer = 0

        Do
            readed = ces.Read(buffer, 0, 100)
            If (readed = 0) Then Exit Do
            totalBytes = totalBytes + readed
            decompressedLength = decompressedLength + readed
        Loop

        ces.Close()
        ms.Close()

        ms = New System.IO.MemoryStream(CompressedBytes)
        ces = New System.IO.Compression.GZipStream(ms, System.IO.Compression.CompressionMode.Decompress)

        Dim Bytes((decompressedLength - 1)) As Byte
        Dim offset As Integer = 0

        Do While offset < decompressedLength
            readed = ces.Read(Bytes, offset, decompressedLength - offset)
            If (readed = 0) Then Exit Do
            offset = offset + readed
        Loop

        Return Bytes
    End Function

    ''' <summary>
    ''' Writes the DataSet as XML with its schema, so column types survive, then gzips it;
    ''' DecompressDataSet reverses both steps.
    ''' </summary>
    Public Function CompressDataSet(ByVal ds As DataSet) As Byte()
        Dim ms As New System.IO.MemoryStream

        ds.WriteXml(ms, XmlWriteMode.WriteSchema)
        Return CompressBytes(ms.ToArray)
    End Function

    Public Function DecompressDataSet(ByVal CompressedDataSet() As Byte) As DataSet
        Dim ds As New DataSet
        Dim Bytes() As Byte = DecompressBytes(CompressedDataSet)
        Dim ms As New System.IO.MemoryStream(Bytes)

        Dim settings As New System.Xml.XmlReaderSettings
        ' DTD processing is prohibited and no XmlResolver is set, so the reader neither expands
        ' DTD entities nor fetches external resources while loading.
        settings.DtdProcessing = System.Xml.DtdProcessing.Prohibit
        settings.XmlResolver = Nothing

        Using reader As System.Xml.XmlReader = System.Xml.XmlReader.Create(ms, settings)
            ' ReadSchema rebuilds the tables and column types from the inline schema that
            ' CompressDataSet wrote.
            ds.ReadXml(reader, XmlReadMode.ReadSchema)
        End Using

        Return ds
    End Function

#End Region

#Region "Internet/Network"

    ''' <summary>
    ''' Sends one message through the given SMTP host with the current Windows user's default
    ''' network credentials, attaching each file path passed in. It returns True or throws; no
    ''' failure comes back as False. The Finally blocks dispose the client and the message, and
    ''' disposing the message also disposes its attachments.
    ''' </summary>
    Public Function SendEmail(ByVal eMailFrom As String, ByVal eMailTo As String, ByVal eMailServer As String, ByVal Subject As String, ByVal Body As String, ByVal IsBodyHTML As Boolean, ByVal ParamArray Attachment() As String) As Boolean
        Dim oMsg As New Net.Mail.MailMessage(eMailFrom, eMailTo, Subject, Body)
        Dim tAttachment As Net.Mail.Attachment = Nothing

        Try
            oMsg.IsBodyHtml = IsBodyHTML

            If (Attachment IsNot Nothing) Then
                For Each tFile As String In Attachment
                    tAttachment = New System.Net.Mail.Attachment(tFile)
                    oMsg.Attachments.Add(tAttachment)
                Next
            End If

            Dim oSmtpClient As New System.Net.Mail.SmtpClient(eMailServer)

            Try
                oSmtpClient.Credentials = System.Net.CredentialCache.DefaultNetworkCredentials
                oSmtpClient.Send(oMsg)
            Finally
                oSmtpClient.Dispose()
            End Try
        Finally
            oMsg.Dispose()
        End Try

        Return True
    End Function

    ''' <summary>
    ''' The local part must start with a letter and end with a letter or digit, so it needs at least
    ''' two characters. The domain needs at least two characters before the last dot, then a
    ''' letters-only ending of two or more letters, with inner dots allowed. A one-letter local
    ''' part, a plus sign or a suffix containing a digit all fail.
    ''' </summary>
    Public Function EmailAddressCheck(ByVal emailAddress As String) As Boolean
        Dim sPattern As String = "^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"
        Dim match As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(emailAddress, sPattern)

        If match.Success Then
            EmailAddressCheck = True
        Else
            EmailAddressCheck = False
        End If
    End Function

    ''' <summary>
    ''' Resolves the machine's own host name and returns the first address in its list, which may be
    ''' IPv4 or IPv6 depending on the order the resolver gives. An empty list gives an empty string.
    ''' </summary>
    Public Function GetMachineIPAddress() As String
        Dim sIPAddress As String, IPaddresses() As Net.IPAddress, oIPE As Net.IPHostEntry

        sIPAddress = Net.Dns.GetHostName
        oIPE = Net.Dns.GetHostEntry(sIPAddress)
        IPaddresses = oIPE.AddressList()

        If (Not IPaddresses Is Nothing AndAlso IPaddresses.Length > 0) Then
            Return (IPaddresses(0).ToString)
        End If

        Return (String.Empty)
    End Function

#End Region

End Module
