''' <summary>
''' Checks ClsNumber.getWords in both word kinds: English under NumberToWordsKind 0, compared after
''' collapsing runs of spaces, and Arabic under 1, with the setting put back to 0 even when the
''' assertion fails.
''' </summary>
<TestFixture>
Public Class ClsNumberTest
    <Test>
    Public Sub AmountInEnglishWords()
        ClsSetting.NumberToWordsKind = 0
        ' Thousands separators in the amount are accepted.
        Assert.AreEqual("One Thousand Two Hundred Forty Five Dollar", Normalize(ClsNumber.getWords("1,245", "Dollar")))
        Assert.AreEqual("One Million Five Dollar", Normalize(ClsNumber.getWords("1000005", "Dollar")))
    End Sub

    <Test>
    Public Sub AmountInArabicWords()
        ClsSetting.NumberToWordsKind = 1
        Try
            StringAssert.StartsWith("خمسة آلاف", ClsNumber.getWords("5000", "دينار").Trim)
        Finally
            ClsSetting.NumberToWordsKind = 0
        End Try
    End Sub

    Private Function Normalize(ByVal s As String) As String
        Return String.Join(" ", s.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries))
    End Function
End Class
