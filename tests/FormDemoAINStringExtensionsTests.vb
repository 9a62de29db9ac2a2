''' <summary>
''' One test for each job of the demo window, through the form as the program starts it, then the
''' rules of AINStringExtensions that the jobs rest on. All in one class, so that xunit runs the
''' forms one after another.
''' </summary>
Public Class FormDemoAINStringExtensionsTests
  ''' <summary>
  ''' Shows the form as the start does, types each edit into the test-string box and returns the
  ''' results box's lines, numbered from 1 as the form writes them.
  ''' </summary>
  Private Shared Function Results(ParamArray edits As String()) As String()
    Using form As New FormDemoAINStringExtensions()
      form.Show()
      For Each edit As String In edits
        ' Each edit replaces the whole text, so only the last edit's results are left in the box
        ' when it is read.
        form.Controls("TextBoxTestString").Text = edit
      Next
      ' The leading vbCrLf puts an empty entry at index 0, so index n holds the form's line n, and
      ' StringSplitOptions.None keeps empty lines so the numbering does not slip.
      Return (vbCrLf & form.Controls("TextBoxResults").Text).Split({vbCrLf}, StringSplitOptions.None)
    End Using
  End Function

  ''' <summary>
  ''' Checks that the lines from <paramref name="first"/> on end in the label's ": " and the values.
  ''' </summary>
  Private Shared Sub AssertValues(lines As String(), first As Integer, ParamArray values As String())
    For i As Integer = 0 To values.Length - 1
      ' Only the end of each line is compared, so the label wording never matters, and the values
      ' go to consecutive lines.
      Assert.EndsWith(": " & values(i), lines(first + i))
    Next
  End Sub

  <Fact>
  Public Sub Job01StartFillsTheResultsForTheEmptyText()
    Dim lines As String() = Results()
    ' The count includes the empty entry at index 0 that Results adds.
    Assert.Equal(76, lines.Length)
    Assert.Equal("Входная строка == null или пустая?: Да", lines(1))
    Assert.Equal("Если строка пустая - вернуть test, иначе саму строку: test", lines(73))
  End Sub

  <Fact>
  Public Sub Job02EveryEditRebuildsAllLines()
    Dim lines As String() = Results("abc", "xy")
    Assert.Equal(76, lines.Length)
    ' In xy the x is a consonant and the y a vowel, since y is in the vowel list, so nothing of
    ' abc is left.
    AssertValues(lines, 2, "1", "1")
    AssertValues(lines, 21, "yx")
  End Sub

  <Fact>
  Public Sub Job03Emptiness()
    Dim lines As String() = Results("  ")
    AssertValues(lines, 1, "Нет")
    AssertValues(lines, 12, "Нет", "Да")
    ' Two spaces are not empty, so IfEmpty keeps them, while IfEmptyOrBlank treats white space
    ' alone as blank and gives test.
    AssertValues(lines, 73, "  ", "test")
  End Sub

  <Fact>
  Public Sub Job04CountingWithRussianLettersAndOverlaps()
    Dim lines As String() = Results("Съешь btestest 42b")
    ' Ъ and ь are in neither list, so Съешь gives 2 consonants and 1 vowel; with 6 and 2 from
    ' btestest and 1 consonant from 42b that makes 9 and 3.
    AssertValues(lines, 2, "9", "3", "2", "2")
    ' btestest holds test at index 1 and, overlapping, at index 4; Replace removes only the first,
    ' so Occurrences counts one.
    AssertValues(lines, 64, "2", "1")
  End Sub

  <Fact>
  Public Sub Job05ContentChecks()
    Dim lines As String() = Results("TopoT")
    AssertValues(lines, 6, "Нет", "Да", "Нет", "Нет", "Нет", "Да")
    AssertValues(lines, 42, "Да")
    AssertValues(lines, 67, "Нет", "Нет")
    ' The ^ is neither letter, digit nor white space, so it counts as a special symbol.
    lines = Results("test 1^")
    AssertValues(lines, 6, "Нет", "Нет", "Нет", "Да", "Да", "Нет")
    AssertValues(lines, 42, "Нет")
    AssertValues(lines, 67, "Нет", "Да")
  End Sub

  <Fact>
  Public Sub Job06LengthIncludesBothEnds()
    ' Lengths 5, 10 and 11 alternate odd, even, odd, which flips the second and third values
    ' between the cases.
    AssertValues(Results("Hello"), 14, "Да", "Нет", "Да", "Да")
    AssertValues(Results("HelloWorld"), 14, "Нет", "Да", "Нет", "Да")
    AssertValues(Results("HelloWorld!"), 14, "Нет", "Нет", "Да", "Нет")
  End Sub

  <Fact>
  Public Sub Job07Endings()
    AssertValues(Results("a1"), 18, "Нет", "Нет", "Да")
    AssertValues(Results("a" & vbLf), 18, "Да", "Нет", "Нет")
    ' A CrLf ending also ends with vbLf, so EndsWithNewLine gives Да here too.
    AssertValues(Results("a" & vbCrLf), 18, "Да", "Да", "Нет")
  End Sub

  <Fact>
  Public Sub Job08Reorder()
    Dim lines As String() = Results("Hello World 42$")
    AssertValues(lines, 21, "$24 dlroW olleH")
    ' The last value removes el from index 1, leaving Hlo World 42$, and inserts it again at index
    ' 4.
    AssertValues(lines, 46, "$Hello World 42", "2$Hello World 4", "ello World 42$H", "lo World 42$Hel", "Hlo elWorld 42$")
  End Sub

  <Fact>
  Public Sub Job09TrimByCount()
    AssertValues(Results("Hello World 42$"), 51, "He", "42$", "ello World 42", "llo World 42$", "Hello World ")
  End Sub

  <Fact>
  Public Sub Job10BuildUp()
    Dim lines As String() = Results("ab")
    AssertValues(lines, 43, "ababab", "~ab~", "~~~ab~~~")
    AssertValues(lines, 56, "aba", "abaaa", "ab_postfix", "ab_postfix_postfix", "bab", "bbab", "prefix_ab", "prefix_prefix_ab")
  End Sub

  <Fact>
  Public Sub Job11Separators()
    ' Six characters, an even count: with every = 2 the last pair ends the string, so exceptLast
    ' drops only the trailing comma.
    AssertValues(Results("ab cd!"), 22, "a,b, ,c,d,!,", "ab, c,d!,", "ab, c,d!", "Aab cd!B", "oneab cd!two", "1ab cd!2ab cd!3ab cd!4")
  End Sub

  <Fact>
  Public Sub Job12WordsAndPieces()
    Dim lines As String() = Results("hello  wORLD")
    AssertValues(lines, 66, "Hello  WORLD")
    AssertValues(lines, 69, "2", "hello|wORLD")
    ' These lines are compared whole because the label ends in a colon with no space after it,
    ' which AssertValues would not match.
    Assert.Equal("Отделить символы строки друг от друга символом | :h|e|l|l|o| | |w|O|R|L|D", lines(71))
    Assert.Equal("Отделить каждые 2 символа строки друг от друга символом | :he|ll|o | w|OR|LD", lines(72))
  End Sub

  <Fact>
  Public Sub Job13Conversions()
    ' Boolean.TryParse fails on 42, so the Bool line shows the default False.
    AssertValues(Results("42"), 28, "False", "42", "42", "42", "42", "42", "42", "42", "42", "42", "42", "42", "42", "42")
  End Sub

  <Fact>
  Public Sub CountsPastTheLengthGiveWhatTheStringAllows()
    Results("a") ' every line is computed for one character without an error
    ' ShiftRight returns the empty string before any Mod by its zero length, which would throw.
    Assert.Equal("", "".ShiftRight(2))
    Assert.Equal("a", "a".Left(2))
    Assert.Equal("a", "a".Right(3))
    ' RemoveLeft leaves an empty string, and RemoveRight on it removes Math.Min(1, 0) = 0
    ' characters.
    Assert.Equal("", "a".Reduce(1))
    Assert.Equal("", "a".RemoveLeft(2))
    Assert.Equal("", "a".RemoveRight(3))
  End Sub

  <Fact>
  Public Sub ShiftsWrapAroundAndShiftKeepsAPieceThatDoesNotFit()
    ' 4 Mod 3 = 1, so ShiftRight calls ShiftLeft(3 - 1 = 2), giving c followed by ab; ShiftLeft(5)
    ' also reduces to 2.
    Assert.Equal("cab", "abc".ShiftRight(4))
    Assert.Equal("cab", "abc".ShiftLeft(5))
    ' The rest adef has length 4, so Math.Min(1 + 10, 4) = 4 puts bc at the end; next, 2 + 2
    ' exceeds 3 and the string comes back unchanged.
    Assert.Equal("adefbc", "abcdef".Shift(1, 2, 10))
    Assert.Equal("abc", "abc".Shift(2, 2, 1))
  End Sub

  <Fact>
  Public Sub PiecesAndSeparatorsAtTheEnd()
    ' Separators follow i = 1 and i = 3; at i = 4, 5 Mod 2 is 1, so none follows e whatever
    ' exceptLast is.
    Assert.Equal("ab,cd,e", "abcde".AfterEach(",", 2, True))
    Assert.Equal({"ab", "cd", "e"}, "abcde".Cut(2))
    ' An empty separator array makes Split cut at white space, and RemoveEmptyEntries drops the
    ' empty pieces from leading, doubled and trailing spaces.
    Assert.Equal({"a", "b"}, " a  b ".GetWords)
  End Sub

  <Fact>
  Public Sub ConversionsGiveTheDefaultForTextThatDoesNotFit()
    Assert.True("true".Bool)
    Assert.Equal(CByte(200), "200".Byte)
    ' 200 exceeds SByte's maximum 127 and the unsigned types reject -5, so TryParse fails and the
    ' default 0 comes back.
    Assert.Equal(CSByte(0), "200".SByte)
    Assert.Equal(0UI, "-5".UInt)
    Assert.Equal(0UL, "-5".ULong)
    Assert.Equal(0US, "-5".UShort)
    ' 70000 exceeds Short's maximum 32767, and ToInt16 goes through Short, so it gives 0.
    Assert.Equal(0S, "70000".ToInt16)
    Assert.Equal(0.0, "4x".Double)
  End Sub

  <Fact>
  Public Sub CharacterClassChecksNeedACharacterOfThatClass()
    Assert.True("121".ContainsOnlyDigits)
    Assert.True(" ".ContainsOnlyWhiteSpace)
    ' All is true for an empty sequence, so the Length > 0 guard is what makes this False.
    Assert.False("".ContainsOnlyWhiteSpace)
    Assert.True("A1".IsAllUpper)
    ' 42 has no letter, so both case checks fail; A1 passes because it has a letter and no
    ' lower-case one.
    Assert.False("42".IsAllUpper)
    Assert.False("42".IsAllLower)
  End Sub
End Class
