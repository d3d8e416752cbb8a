''' <summary>
''' Converts a numeric string into words followed by a currency name, in English or Arabic according
''' to ClsSetting.NumberToWordsKind. Both paths cut the integer part into three-digit groups from
''' the right. Each group is spelled by a hundreds helper that hands off to tens and single-digit
''' helpers, then gets a scale word chosen by the group's position. The Arabic path also picks
''' singular, dual or plural scale forms and joins groups with the conjunction held in An. Either
''' path returns the spelled integer part, a space and the Currency argument.
''' </summary>
Public Class ClsNumber
    ''' <summary>
    ''' Three characters long; the trim after the Arabic loop depends on that length.
    ''' </summary>
    Const An = " و "
    Const Ab = " "
    'NumberToWordKind (0=Eng,1=ARA)
    Public Shared Function getWords(ByVal myNumber As String, ByVal Currency As String) As String
        Dim returnedValue As String = ""

        ' 0 selects English and 1 Arabic; any other setting returns an empty string.
        Select Case ClsSetting.NumberToWordsKind
            Case 0
                'Eng
                returnedValue = ConvertNumberToENG(myNumber, Currency)
            Case 1
                'Ara
                returnedValue = ConvertNumberToAr(myNumber, Currency)
        End Select

        Return returnedValue
    End Function
    ''' <summary>
    ''' Picks the column of the Arabic scale table: 1 gives singular, 2 dual, and 3 to 10 plural. A
    ''' value of 0 or above 10 falls back to singular, so a group of 250 takes the same form as 1.
    ''' </summary>
    Private Shared Function GetIndex(ByVal S As String) As Byte
        If Val(S) = 1 Then
            GetIndex = 1
        ElseIf Val(S) = 2 Then
            GetIndex = 2
        ElseIf Val(S) >= 3 And Val(S) <= 10 Then
            GetIndex = 3
        Else
            GetIndex = 1
        End If
    End Function
    Private Shared Function ConvertNumberToAr(ByVal MyNumber As String, ByVal Currency As String)
        Dim Temp As String = ""
        Dim Dirhams As String = ""
        Dim Hundreds As String
        Dim Decimals As String = ""
        Dim DecimalPlace As String = ""
        Dim Count As String = ""
        ' Rows 2 to 5 hold thousands to trillions, and columns 1 to 3 hold the forms chosen by
        ' GetIndex. Row 1 is unset and concatenates as empty text, so the lowest group gets no
        ' scale word.
        Dim declearname(9, 3) As String
        declearname(2, 1) = " ألف "
        declearname(2, 2) = " الفان "
        declearname(2, 3) = " آلاف "
        declearname(3, 1) = " مليون "
        declearname(3, 2) = " مليونان "
        declearname(3, 3) = " ملايين "
        declearname(4, 1) = " بليون "
        declearname(4, 2) = " بليونان "
        declearname(4, 3) = " بلايين "
        declearname(5, 1) = " تريليون "
        declearname(5, 2) = " تريليون "
        declearname(5, 3) = " تريليون "
        MyNumber = Convert.ToString(MyNumber)
        ' InStr is 1-based and returns 0 when there is no point; only the text left of the point
        ' is grouped.
        DecimalPlace = InStr(MyNumber, ".")
        If DecimalPlace > 0 Then
            Decimals = GetTens(Left(Mid(MyNumber, DecimalPlace + 1) & "00", 2))
            MyNumber = Trim(Left(MyNumber, DecimalPlace - 1))
        End If
        Count = 1
        ' Takes three digits at a time from the right and prepends each spelled group, so the
        ' highest group ends up first; Count is the group position. A zero group spells as empty
        ' and is skipped together with its scale word.
        Do While MyNumber <> ""
            Hundreds = GetHundreds(Right(MyNumber, 3))
            Temp = Right(MyNumber, 3)
            If Count = 1 Then
                If Hundreds <> "" Then Dirhams = Hundreds & declearname(Count, GetIndex(Temp)) & Dirhams
            Else
                ' A higher group worth 1 or 2 is expressed by the singular or dual scale form
                ' alone; e.g. 2500 gives the dual thousands form, then An, then the five-hundred
                ' word.
                If Val(Right(MyNumber, 3)) <= 2 Then
                    If Hundreds <> "" Then Dirhams = declearname(Count, GetIndex(Temp)) & An & Dirhams
                Else
                    If Hundreds <> "" Then Dirhams = Hundreds & declearname(Count, GetIndex(Temp)) & An & Dirhams
                End If
            End If
            If Len(MyNumber) > 3 Then
                MyNumber = Left(MyNumber, Len(MyNumber) - 3)
            Else
                MyNumber = ""
            End If
            Count = Count + 1
        Loop
        ' When the lower groups are all zero, as in 2000, the last prepend leaves An at the end,
        ' and those three characters are removed.
        Select Case Right(Dirhams, 3)
            Case An
                Dirhams = Left(Dirhams, (Len(Dirhams)) - 3)
        End Select

        '------------------------------------------------------------------------------
        Select Case Dirhams
            ' No groups means zero. Single digits from 2 to 9 and ten stay as they are, one gains
            ' a leading space, and every other result gets a trailing space before the currency.
            Case ""
                Dirhams = "صفر "
            Case "واحد"
                Dirhams = " واحد"
            Case "اثنان"
                Dirhams = "اثنان"
            Case "ثلاثة"
                Dirhams = "ثلاثة"
            Case "اربعة"
                Dirhams = "اربعة"
            Case "خمسة"
                Dirhams = "خمسة"
            Case "ستة"
                Dirhams = "ستة"
            Case "سبعة"
                Dirhams = "سبعة"
            Case "ثمانية"
                Dirhams = "ثمانية"
            Case "تسعة"
                Dirhams = "تسعة"
            Case "عشرة"
                Dirhams = "عشرة"
            Case Else
                Dirhams = Dirhams & " "
        End Select

        Select Case Decimals
            Case ""
                Decimals = ""
            Case "واحد"
                Decimals = " و واحد قرش"
            Case "عشرة"
                Decimals = " و عشرة " & getLanguage(658)
            Case Else
                Decimals = An & Decimals & " " & getLanguage(657)
        End Select

        Return Dirhams & " " & Currency
    End Function
    ''' <summary>
    ''' Returns empty when Val gives 0; otherwise the group is padded to three digits and the first
    ''' digit picks a hundreds word. The last two digits go to GetTens when the middle digit is
    ''' non-zero, or to GetDigit otherwise, joined with the conjunction; e.g. 305 joins the
    ''' three-hundred word directly to the five word.
    ''' </summary>
    Private Shared Function GetHundreds(ByVal MyNumber As String)
        Dim Result As String = ""
        If Val(MyNumber) = 0 Then
            Return Result
        End If
        MyNumber = Right("000" & MyNumber, 3)
        If Mid(MyNumber, 1, 1) <> "0" Then
            Dim dd = GetDigit(Mid(MyNumber, 1, 1))
            Select Case dd
                Case "واحد"
                    Result = " مئة "
                Case "اثنان"
                    Result = " مئتا "
                Case "ثلاثة"
                    Result = " ثلاثمائة "
                Case "اربعة"
                    Result = " اربعمائة "
                Case "خمسة"
                    Result = " خمسمائة "
                Case "ستة"
                    Result = " ستمائة "
                Case "سبعة"
                    Result = " سبعمائة "
                Case "ثمانية"
                    Result = " ثمانمائة "
                Case "تسعة"
                    Result = " تسعمائة "
                Case Else
                    Result = dd & " مئة "
            End Select
        End If
        If Mid(MyNumber, 2, 1) <> "0" Then
            Dim tens As String = GetTens(Mid(MyNumber, 2))
            If Result = "" Then
                Result = tens
            Else
                Result &= "و " & tens
            End If
        ElseIf Mid(MyNumber, 3, 1) <> "0" Then
            Dim digit As String = GetDigit(Mid(MyNumber, 3))
            If Result = "" Then
                Result = digit
            Else
                Result &= "و " & digit
            End If
        End If
        Return Result
    End Function
    ''' <summary>
    ''' Expects two digits. A leading 1 picks a fixed word for 10 to 19. Otherwise the units word is
    ''' placed before the tens word and joined with An, as Arabic orders them, so 25 gives five, An,
    ''' twenty, while 20 gives only the tens word.
    ''' </summary>
    Private Shared Function GetTens(ByVal TensText As String) As String
        Dim Result As String = ""
        If Val(Left(TensText, 1)) = 1 Then
            Select Case Val(TensText)
                Case 10
                    Result = "عشرة"
                Case 11
                    Result = "احد عشر"
                Case 12
                    Result = "اثنا عشر"
                Case 13
                    Result = "ثلاثة عشر"
                Case 14
                    Result = "أربعة عشر"
                Case 15
                    Result = "خمسة عشر"
                Case 16
                    Result = "ستة عشر"
                Case 17
                    Result = "سبعة عشر"
                Case 18
                    Result = "ثمانية عشر"
                Case 19
                    Result = "تسعة عشر"
                Case Else
            End Select
        Else
            Select Case Val(Left(TensText, 1))
                Case 2
                    Result = "عشرون "
                Case 3
                    Result = "ثلاثون "
                Case 4
                    Result = "أربعون "
                Case 5
                    Result = "خمسون "
                Case 6
                    Result = "ستون "
                Case 7
                    Result = "سبعون "
                Case 8
                    Result = "ثمانون "
                Case 9
                    Result = "تسعون "
                Case Else
            End Select
            If GetDigit(Right(TensText, 1)) = "" Then
                Result = GetDigit(Right(TensText, 1)) & Result
            Else
                Result = GetDigit(Right(TensText, 1)) & An & Result
            End If
        End If
        Return Result
    End Function
    ''' <summary>
    ''' Zero, blank or non-numeric text gives an empty string, which the callers test in order to
    ''' drop absent units.
    ''' </summary>
    Private Shared Function GetDigit(ByVal Digit As String) As String
        Select Case Val(Digit)
            Case 1
                Return "واحد"
            Case 2
                Return "اثنان"
            Case 3
                Return "ثلاثة"
            Case 4
                Return "اربعة"
            Case 5
                Return "خمسة"
            Case 6
                Return "ستة"
            Case 7
                Return "سبعة"
            Case 8
                Return "ثمانية"
            Case 9
                Return "تسعة"
            Case Else
                Return ""
        End Select
    End Function


    ''' <summary>
    ''' Uses the same grouping as the Arabic path, with one scale word per position and no
    ''' conjunctions. Commas are removed first so "1,234" groups as 1 and 234.
    ''' </summary>
    Private Shared Function ConvertNumberToENG(ByVal amount As String, ByVal Currency As String) As String
        Dim Temp As String = ""
        Dim Dirhams As String = ""
        Dim Hundreds As String
        Dim Decimals As String = ""
        Dim DecimalPlace As String = ""
        Dim Count As String = ""
        Dim declearname(9) As String
        declearname(2) = " Thousand "
        declearname(3) = " Million "
        declearname(4) = " Billion "
        declearname(5) = " Trillion "

        amount = amount.Trim
        amount = amount.Replace(",", "")
        ' IndexOf is 0-based and returns -1 when there is no point; on a split only the text
        ' before the point is grouped.
        DecimalPlace = amount.IndexOf(".")
        If DecimalPlace > 0 Then
            Dim tempAmount As String = amount.Substring(DecimalPlace + 1).PadRight(2, "0").Substring(0, 2)
            Decimals = GetTens_E(tempAmount)
            amount = amount.Substring(0, DecimalPlace).Trim
        End If
        Count = 1
        While amount <> ""
            ' Math.Max makes the start 0 when fewer than three digits remain. For 1234567 the
            ' groups 567, 234 and 1 build "One Million Two Hundred Thirty Four Thousand Five
            ' Hundred Sixty Seven". Zero groups are skipped, so 1000000 gives "One Million ".
            Hundreds = GetHundreds_E(amount.Substring(Math.Max(amount.Length, 3) - 3))
            If Hundreds <> "" Then Dirhams = Hundreds & declearname(Count) & Dirhams
            If amount.Length > 3 Then
                amount = amount.Substring(0, amount.Length - 3)
            Else
                amount = ""
            End If
            Count = Count + 1
        End While
        If Dirhams <> "" Then
            Select Case Dirhams
                Case "One"
                    Dirhams = "One"
                Case Else
                    Dirhams = Dirhams
            End Select
        Else
            Dirhams = ""
        End If
        If DecimalPlace > 0 Then
            If Decimals <> "" Then
                Select Case Decimals
                    Case "One"
                        Decimals = " and One " & getLanguage(657)
                    Case Else
                        Decimals = " and " & Decimals & " " & getLanguage(658)
                End Select
            Else
                Decimals = " "
            End If
        Else
            Decimals = ""
        End If

        Return Dirhams & " " & Currency
    End Function
    ''' <summary>
    ''' Text that Integer.Parse cannot read, such as letters, raises an exception. After padding, a
    ''' non-zero middle digit sends the last two digits to GetTens_E; otherwise only the last digit
    ''' is spelled, so 105 gives "One Hundred Five".
    ''' </summary>
    Private Shared Function GetHundreds_E(ByVal amount As String) As String
        Dim Result As String = ""
        If Integer.Parse(amount) = 0 Then Return Result
        amount = amount.PadLeft(3, "0")
        If amount.Substring(0, 1) <> "0" Then Result = GetDigit_E(amount.Substring(0, 1)) & " Hundred "
        If amount.Substring(1, 1) <> "0" Then
            Result &= GetTens_E(amount.Substring(1))
        Else
            Result &= GetDigit_E(amount.Substring(2))
        End If
        Return Result
    End Function
    ''' <summary>
    ''' A leading 1 picks a teen word. Otherwise a tens word with a trailing space precedes the
    ''' units word, so "40" gives "Forty " and "05" gives just "Five".
    ''' </summary>
    Private Shared Function GetTens_E(ByRef TensText As String) As String
        Dim Result As String = ""

        If TensText.StartsWith("1") Then
            Select Case Integer.Parse(TensText)
                Case 10 : Result = "Ten"
                Case 11 : Result = "Eleven"
                Case 12 : Result = "Twelve"
                Case 13 : Result = "Thirteen"
                Case 14 : Result = "Fourteen"
                Case 15 : Result = "Fifteen"
                Case 16 : Result = "Sixteen"
                Case 17 : Result = "Seventeen"
                Case 18 : Result = "Eighteen"
                Case 19 : Result = "Nineteen"
            End Select
        Else
            Select Case Integer.Parse(TensText.Substring(0, 1))
                Case 2 : Result = "Twenty "
                Case 3 : Result = "Thirty "
                Case 4 : Result = "Forty "
                Case 5 : Result = "Fifty "
                Case 6 : Result = "Sixty "
                Case 7 : Result = "Seventy "
                Case 8 : Result = "Eighty "
                Case 9 : Result = "Ninety "
            End Select
            Result &= GetDigit_E(TensText.Substring(1, 1))
        End If

        Return Result
    End Function
    ''' <summary>
    ''' Zero maps to an empty string, which drops zero units from the spelled group.
    ''' </summary>
    Private Shared Function GetDigit_E(ByRef Digit As String) As String
        Select Case Integer.Parse(Digit)
            Case 1 : Return "One"
            Case 2 : Return "Two"
            Case 3 : Return "Three"
            Case 4 : Return "Four"
            Case 5 : Return "Five"
            Case 6 : Return "Six"
            Case 7 : Return "Seven"
            Case 8 : Return "Eight"
            Case 9 : Return "Nine"
            Case Else : Return ""
        End Select
    End Function

End Class
