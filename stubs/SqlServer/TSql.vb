' Part of the System.Data.SqlClient stand-in (no SqlClient type of its own): turns the few T-SQL-only
' constructs of the program's inline SQL into PostgreSQL and leaves all other text alone, so
' PostgreSQL-dialect scripts pass through. Outside strings, quoted names and comments only:
'   ISNULL( -> COALESCE(            N'..' -> '..'             [Name] -> Name, [1] -> "1"
'   SELECT TOP n ... -> SELECT ... LIMIT n                     GETDATE() -> LOCALTIMESTAMP
'   CONVERT(type, expr[, style]) -> CAST(expr AS type), NVARCHAR(MAX) -> text
'   CROSS APPLY -> CROSS JOIN LATERAL                          INSERT name VALUES -> INSERT INTO name VALUES
'   in a batch without any ";": INSERT, UPDATE, DELETE, ALTER or DROP that starts a line, or is glued
'   to the end of the previous statement (5UPDATE), gets a ";" before it.
' The schema (first db script) provides the rest (text +, boolean against 0/1, LEN ...).
Imports System.Text.RegularExpressions

Namespace Global.System.Data.SqlClient

    Friend NotInheritable Class TSql

        Private Enum TokenKind
            Space
            Comment
            Literal
            Quoted
            Bracket
            Word
            Number
            Other
        End Enum

        Private Class Token
            Public Kind As TokenKind
            Public Text As String
            Public Before As String = ""
            Public After As String = ""
            Public Gone As Boolean
            Public Function Matches(ByVal Word As String) As Boolean
                Return (Kind = TokenKind.Word OrElse Kind = TokenKind.Other) AndAlso String.Equals(Text, Word, StringComparison.OrdinalIgnoreCase)
            End Function
        End Class

        Private Shared ReadOnly DollarTag As New Regex("\G\$([A-Za-z_][A-Za-z0-9_]*)?\$")
        Private Shared ReadOnly PlainName As New Regex("^[\p{L}_][\p{L}\p{Nd}_]*$")
        Private Shared ReadOnly MaxText As New Regex("^NVARCHAR\s*\(\s*MAX\s*\)$", RegexOptions.IgnoreCase)

        Public Shared Function Rewrite(ByVal Sql As String) As String
            Dim T = Tokenize(Sql)
            Dim Batch As Boolean = Not T.Exists(Function(x) x.Kind = TokenKind.Other AndAlso x.Text = ";")
            Dim Depth As Integer = 0
            For i As Integer = 0 To T.Count - 1
                Dim Tk = T(i), j As Integer = NextSig(T, i)
                Select Case Tk.Kind
                    Case TokenKind.Bracket
                        Dim Name = Tk.Text.Substring(1, Tk.Text.Length - 2).Replace("]]", "]")
                        ' A bracketed name that is not a plain identifier becomes a double-quoted
                        ' one, which PostgreSQL matches with its exact case, while a plain one is
                        ' folded to lower case. So [Order Date] finds only a column named exactly
                        ' Order Date, where SQL Server under a case-insensitive collation ignores
                        ' case.
                        Tk.Text = If(PlainName.IsMatch(Name), Name, """" & Name.Replace("""", """""") & """")
                    Case TokenKind.Other
                        If Tk.Text = "(" Then Depth += 1
                        If Tk.Text = ")" Then Depth -= 1
                    Case TokenKind.Word
                        If Tk.Matches("ISNULL") AndAlso j > 0 AndAlso T(j).Matches("(") Then
                            ' COALESCE takes its result type from all of its arguments, whereas
                            ' SQL Server's ISNULL takes the type and length of the first and cuts
                            ' a longer replacement short; here that replacement is not cut.
                            Tk.Text = "COALESCE"
                        ElseIf Tk.Matches("N") AndAlso i + 1 < T.Count AndAlso T(i + 1).Kind = TokenKind.Literal AndAlso T(i + 1).Text.StartsWith("'") Then
                            Tk.Gone = True
                        ElseIf Tk.Matches("GETDATE") AndAlso j > 0 AndAlso T(j).Matches("(") AndAlso NextSig(T, j) > 0 AndAlso T(NextSig(T, j)).Matches(")") Then
                            ' PostgreSQL's LOCALTIMESTAMP is the start time of the current
                            ' transaction, so every call inside one transaction gives the same
                            ' value, unlike GETDATE in SQL Server, which reads the clock for each
                            ' statement.
                            Tk.Text = "LOCALTIMESTAMP"
                            For k As Integer = i + 1 To NextSig(T, j) : T(k).Gone = True : Next
                        ElseIf Tk.Matches("CROSS") AndAlso j > 0 AndAlso T(j).Matches("APPLY") Then
                            T(j).Text = "JOIN LATERAL"
                        ElseIf Tk.Matches("INSERT") AndAlso j > 0 AndAlso T(j).Kind = TokenKind.Word AndAlso Not T(j).Matches("INTO") Then
                            Dim k As Integer = NextSig(T, j)
                            While k > 0 AndAlso T(k).Matches(".") AndAlso NextSig(T, k) > 0
                                k = NextSig(T, NextSig(T, k))
                            End While
                            If k > 0 AndAlso T(k).Matches("VALUES") Then Tk.After = " INTO"
                        ElseIf Tk.Matches("SELECT") AndAlso j > 0 Then
                            Top(T, i)
                        End If
                        If Batch AndAlso Depth = 0 AndAlso (Tk.Matches("INSERT") OrElse Tk.Matches("UPDATE") OrElse Tk.Matches("DELETE") OrElse Tk.Matches("ALTER") OrElse Tk.Matches("DROP")) Then
                            Dim p As Integer = PrevSig(T, i)
                            If p >= 0 AndAlso (T(i - 1).Kind = TokenKind.Number OrElse T(i - 1).Kind = TokenKind.Literal OrElse T(i - 1).Matches(")") OrElse
                                T.GetRange(p + 1, i - p - 1).Exists(Function(x) x.Text.Contains(vbLf) OrElse x.Text.Contains(vbCr))) Then Tk.Before = "; "
                        End If
                End Select
            Next
            Return Emit(T, 0, T.Count)
        End Function

        ''' <summary>SELECT [DISTINCT] TOP n at i: drops TOP n and puts LIMIT n at the end of that SELECT.</summary>
        Private Shared Sub Top(ByVal T As List(Of Token), ByVal i As Integer)
            Dim j As Integer = NextSig(T, i)
            If T(j).Matches("DISTINCT") Then j = NextSig(T, j)
            If j < 0 OrElse Not T(j).Matches("TOP") Then Return
            Dim k As Integer = NextSig(T, j), Last As Integer
            If k < 0 Then Return
            If T(k).Kind = TokenKind.Number Then
                Last = k
            ElseIf T(k).Matches("(") AndAlso NextSig(T, k) > 0 AndAlso T(NextSig(T, k)).Kind = TokenKind.Number AndAlso NextSig(T, NextSig(T, k)) > 0 AndAlso T(NextSig(T, NextSig(T, k))).Matches(")") Then
                k = NextSig(T, k)
                Last = NextSig(T, k)
            Else
                ' TOP followed by a variable or another expression instead of a plain number
                ' matches neither case above, so it is left as it stands.
                Return
            End If
            Dim Count As String = T(k).Text
            For m As Integer = j To Last : T(m).Gone = True : Next
            Dim Depth As Integer = 0, EndAt As Integer = T.Count
            For m As Integer = Last + 1 To T.Count - 1
                If T(m).Matches("(") Then Depth += 1
                If T(m).Matches(")") Then
                    If Depth = 0 Then EndAt = m : Exit For
                    Depth -= 1
                End If
                If T(m).Matches(";") AndAlso Depth = 0 Then EndAt = m : Exit For
            Next
            Dim At As Integer = PrevSig(T, EndAt)
            If At > Last Then T(At).After &= " LIMIT " & Count
        End Sub

        ''' <summary>The text of tokens From .. To-1, with CONVERT(type, expr[, style]) as CAST(expr AS type).</summary>
        Private Shared Function Emit(ByVal T As List(Of Token), ByVal From As Integer, ByVal [To] As Integer) As String
            Dim Result As New Text.StringBuilder
            Dim i As Integer = From
            While i < [To]
                Dim Tk = T(i)
                Dim Open As Integer = NextSig(T, i)
                If Tk.Matches("CONVERT") AndAlso Tk.Kind = TokenKind.Word AndAlso Not Tk.Gone AndAlso Open > 0 AndAlso Open < [To] AndAlso T(Open).Matches("(") Then
                    Dim Commas As New List(Of Integer), Close As Integer = -1, Depth As Integer = 0
                    For m As Integer = Open + 1 To [To] - 1
                        If T(m).Matches("(") Then Depth += 1
                        If T(m).Matches(")") Then
                            If Depth = 0 Then Close = m : Exit For
                            Depth -= 1
                        End If
                        If T(m).Matches(",") AndAlso Depth = 0 Then Commas.Add(m)
                    Next
                    If Close > 0 AndAlso Commas.Count > 0 Then
                        Dim TypeName As String = Emit(T, Open + 1, Commas(0)).Trim
                        If MaxText.IsMatch(TypeName) Then TypeName = "text"
                        ' The optional third argument, the style, is dropped: SQL Server uses it
                        ' to choose the text layout of dates and numbers, while CAST follows
                        ' PostgreSQL's DateStyle. For example, CONVERT(varchar, d, 103) gives
                        ' dd/mm/yyyy in SQL Server but not here.
                        Dim Expr As String = Emit(T, Commas(0) + 1, If(Commas.Count > 1, Commas(1), Close)).Trim
                        Result.Append(Tk.Before).Append("CAST(").Append(Expr).Append(" AS ").Append(TypeName).Append(")").Append(T(Close).After)
                        i = Close + 1
                        Continue While
                    End If
                End If
                If Not Tk.Gone Then Result.Append(Tk.Before).Append(Tk.Text).Append(Tk.After)
                i += 1
            End While
            Return Result.ToString
        End Function

        Private Shared Function NextSig(ByVal T As List(Of Token), ByVal i As Integer) As Integer
            For k As Integer = i + 1 To T.Count - 1
                If T(k).Kind <> TokenKind.Space AndAlso T(k).Kind <> TokenKind.Comment Then Return k
            Next
            Return -1
        End Function

        Private Shared Function PrevSig(ByVal T As List(Of Token), ByVal i As Integer) As Integer
            For k As Integer = i - 1 To 0 Step -1
                If T(k).Kind <> TokenKind.Space AndAlso T(k).Kind <> TokenKind.Comment Then Return k
            Next
            Return -1
        End Function

        Private Shared Function IsNameChar(ByVal C As Char) As Boolean
            Return Char.IsLetterOrDigit(C) OrElse C = "_"c OrElse C = "$"c
        End Function

        Private Shared Function Tokenize(ByVal S As String) As List(Of Token)
            Dim T As New List(Of Token)
            Dim i As Integer = 0, N As Integer = S.Length
            While i < N
                Dim C As Char = S(i), j As Integer = i + 1, K As TokenKind = TokenKind.Other
                Dim Nx As Char = If(i + 1 < N, S(i + 1), ControlChars.NullChar)
                If Char.IsWhiteSpace(C) Then
                    K = TokenKind.Space
                    While j < N AndAlso Char.IsWhiteSpace(S(j)) : j += 1 : End While
                ElseIf C = "-"c AndAlso Nx = "-"c Then
                    K = TokenKind.Comment
                    j = S.IndexOfAny({ControlChars.Cr, ControlChars.Lf}, i)
                    If j < 0 Then j = N
                ElseIf C = "/"c AndAlso Nx = "*"c Then
                    K = TokenKind.Comment
                    Dim Level As Integer = 1
                    j = i + 2
                    While j < N AndAlso Level > 0
                        If S(j) = "/"c AndAlso j + 1 < N AndAlso S(j + 1) = "*"c Then Level += 1 : j += 1
                        If S(j) = "*"c AndAlso j + 1 < N AndAlso S(j + 1) = "/"c Then Level -= 1 : j += 1
                        j += 1
                    End While
                ElseIf C = "'"c OrElse C = """"c Then
                    K = If(C = "'"c, TokenKind.Literal, TokenKind.Quoted)
                    j = Closing(S, i + 1, C)
                ElseIf C = "["c AndAlso Not (i > 0 AndAlso (IsNameChar(S(i - 1)) OrElse S(i - 1) = ")"c OrElse S(i - 1) = "]"c)) Then
                    K = TokenKind.Bracket
                    j = Closing(S, i + 1, "]"c)
                ElseIf C = "$"c AndAlso DollarTag.IsMatch(S, i) Then
                    K = TokenKind.Literal
                    Dim Tag As String = DollarTag.Match(S, i).Value
                    j = S.IndexOf(Tag, i + Tag.Length, StringComparison.Ordinal)
                    j = If(j < 0, N, j + Tag.Length)
                ElseIf Char.IsDigit(C) Then
                    K = TokenKind.Number
                    While j < N AndAlso (Char.IsDigit(S(j)) OrElse S(j) = "."c) : j += 1 : End While
                ElseIf Char.IsLetter(C) OrElse C = "_"c Then
                    K = TokenKind.Word
                    While j < N AndAlso IsNameChar(S(j)) : j += 1 : End While
                End If
                T.Add(New Token With {.Kind = K, .Text = S.Substring(i, j - i)})
                i = j
            End While
            Return T
        End Function

        ''' <summary>The end of a quoted part opened before From, a doubled quote standing for one.</summary>
        Private Shared Function Closing(ByVal S As String, ByVal From As Integer, ByVal Quote As Char) As Integer
            Dim j As Integer = From
            While j < S.Length
                If S(j) = Quote Then
                    If j + 1 < S.Length AndAlso S(j + 1) = Quote Then j += 2 : Continue While
                    Return j + 1
                End If
                j += 1
            End While
            Return S.Length
        End Function

        ''' <summary>
        ''' For RESTORE DATABASE x FROM DISK = y: the database and file, each as written (a name, a
        ''' 'literal' or an @parameter); Nothing for any other text.
        ''' </summary>
        Public Shared Function RestoreTarget(ByVal Sql As String) As String()
            Dim T = Tokenize(Sql)
            For i As Integer = 0 To T.Count - 1
                Dim j As Integer = NextSig(T, i)
                If T(i).Matches("RESTORE") AndAlso T(i).Kind = TokenKind.Word AndAlso j > 0 AndAlso T(j).Matches("DATABASE") Then
                    Dim Database As String = Operand(T, j)
                    Dim k As Integer = j
                    While k >= 0 AndAlso Not T(k).Matches("DISK") : k = NextSig(T, k) : End While
                    If k < 0 OrElse Not T(NextSig(T, k)).Matches("=") Then Return Nothing
                    Return {Database, Operand(T, NextSig(T, k))}
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' For ALTER DATABASE x SET SINGLE_USER [WITH ROLLBACK IMMEDIATE] at the start of the text:
        ''' the database as written and the text after that statement; Nothing for any other text.
        ''' </summary>
        Public Shared Function SingleUserTarget(ByVal Sql As String) As String()
            Dim T = Tokenize(Sql)
            Dim i As Integer = NextSig(T, -1)
            If i < 0 OrElse Not T(i).Matches("ALTER") OrElse NextSig(T, i) < 0 OrElse Not T(NextSig(T, i)).Matches("DATABASE") Then Return Nothing
            Dim k As Integer = NextSig(T, i)
            While k >= 0 AndAlso Not T(k).Matches("SET") : k = NextSig(T, k) : End While
            If k < 0 OrElse NextSig(T, k) < 0 OrElse Not T(NextSig(T, k)).Matches("SINGLE_USER") Then Return Nothing
            k = NextSig(T, k)
            For Each Word As String In {"WITH", "ROLLBACK", "IMMEDIATE", ";"}
                If NextSig(T, k) > 0 AndAlso T(NextSig(T, k)).Matches(Word) Then k = NextSig(T, k)
            Next
            Return {Operand(T, NextSig(T, i)), String.Concat(T.Skip(k + 1).Select(Function(x) x.Text))}
        End Function

        ''' <summary>The name, 'literal' or @parameter after token i, unquoted.</summary>
        Private Shared Function Operand(ByVal T As List(Of Token), ByVal i As Integer) As String
            Dim j As Integer = NextSig(T, i)
            If T(j).Matches("N") AndAlso T(j + 1).Kind = TokenKind.Literal Then j += 1
            Dim Tk = T(j)
            Select Case Tk.Kind
                Case TokenKind.Word : Return Tk.Text
                Case TokenKind.Other : Return Tk.Text & T(j + 1).Text
                Case TokenKind.Bracket : Return Tk.Text.Substring(1, Tk.Text.Length - 2).Replace("]]", "]")
                Case Else : Return Tk.Text.Substring(1, Tk.Text.Length - 2).Replace(Tk.Text(0) & Tk.Text(0), Tk.Text(0))
            End Select
        End Function

    End Class

End Namespace
