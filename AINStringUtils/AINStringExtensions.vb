''' <summary>
''' String extensions shown by the demo window. The module lies in the project's root namespace,
''' AINStringUtils. Every member returns a result for any string, the empty one included, and a
''' count larger than the string gives what the string allows.
''' </summary>
Public Module AINStringExtensions
  Private Const Vowels As String = "aeiouyаеёиоуыэюя"
  Private Const Consonants As String = "bcdfghjklmnpqrstvwxzбвгджзйклмнпрстфхцчшщ"

  <Extension()>
  Public Function IsStringNullOrEmpty(s As String) As Boolean
    Return String.IsNullOrEmpty(s)
  End Function

  <Extension()>
  Public Function GetConsonantsCount(s As String) As Integer
    Return s.Count(Function(c) Consonants.IndexOf(Char.ToLowerInvariant(c)) >= 0)
  End Function

  <Extension()>
  Public Function GetVowelsCount(s As String) As Integer
    Return s.Count(Function(c) Vowels.IndexOf(Char.ToLowerInvariant(c)) >= 0)
  End Function

  <Extension()>
  Public Function GetWhiteSpacesCount(s As String) As Integer
    Return s.Count(AddressOf Char.IsWhiteSpace)
  End Function

  <Extension()>
  Public Function GetDigitsCount(s As String) As Integer
    Return s.Count(AddressOf Char.IsDigit)
  End Function

  <Extension()>
  Public Function ContainsOnlyDigits(s As String) As Boolean
    Return s.Length > 0 AndAlso s.All(AddressOf Char.IsDigit)
  End Function

  <Extension()>
  Public Function ContainsOnlyLetters(s As String) As Boolean
    Return s.Length > 0 AndAlso s.All(AddressOf Char.IsLetter)
  End Function

  <Extension()>
  Public Function ContainsOnlyWhiteSpace(s As String) As Boolean
    Return s.Length > 0 AndAlso s.All(AddressOf Char.IsWhiteSpace)
  End Function

  ''' <summary>
  ''' True when some character is neither a letter, a digit nor white space.
  ''' </summary>
  <Extension()>
  Public Function ContainsSpecialSymbols(s As String) As Boolean
    Return s.Any(Function(c) Not Char.IsLetterOrDigit(c) AndAlso Not Char.IsWhiteSpace(c))
  End Function

  <Extension()>
  Public Function ContainsSpecialSymbols(s As String, chars As Char()) As Boolean
    Return s.IndexOfAny(chars) >= 0
  End Function

  ''' <summary>
  ''' True when the string reads the same backwards, case ignored.
  ''' </summary>
  <Extension()>
  Public Function IsPalindrome(s As String) As Boolean
    Return String.Equals(s, StrReverse(s), StringComparison.OrdinalIgnoreCase)
  End Function

  <Extension()>
  Public Function IsEmpty(s As String) As Boolean
    Return s.Length = 0
  End Function

  <Extension()>
  Public Function IsNotEmpty(s As String) As Boolean
    Return s.Length > 0
  End Function

  <Extension()>
  Public Function LengthEquals(s As String, length As Integer) As Boolean
    Return s.Length = length
  End Function

  <Extension()>
  Public Function LengthIsEven(s As String) As Boolean
    Return s.Length Mod 2 = 0
  End Function

  <Extension()>
  Public Function LengthIsOdd(s As String) As Boolean
    Return s.Length Mod 2 = 1
  End Function

  ''' <summary>
  ''' True when the length lies between min and max, both ends included.
  ''' </summary>
  <Extension()>
  Public Function LengthBetween(s As String, min As Integer, max As Integer) As Boolean
    Return s.Length >= min AndAlso s.Length <= max
  End Function

  <Extension()>
  Public Function EndsWithNewLine(s As String) As Boolean
    Return s.EndsWith(vbLf, StringComparison.Ordinal)
  End Function

  <Extension()>
  Public Function EndsWithCrLf(s As String) As Boolean
    Return s.EndsWith(vbCrLf, StringComparison.Ordinal)
  End Function

  <Extension()>
  Public Function EndsWithDigit(s As String) As Boolean
    Return s.Length > 0 AndAlso Char.IsDigit(s(s.Length - 1))
  End Function

  <Extension()>
  Public Function GetReversed(s As String) As String
    Return StrReverse(s)
  End Function

  ''' <summary>
  ''' Puts the separator after every <paramref name="every"/>-th character; with
  ''' <paramref name="exceptLast"/> none follows the last character.
  ''' </summary>
  <Extension()>
  Public Function AfterEach(s As String, separator As String, Optional every As Integer = 1, Optional exceptLast As Boolean = False) As String
    Dim result As New System.Text.StringBuilder()
    For i As Integer = 0 To s.Length - 1
      result.Append(s(i))
      If (i + 1) Mod every = 0 AndAlso Not (exceptLast AndAlso i = s.Length - 1) Then result.Append(separator)
    Next
    Return result.ToString()
  End Function

  ''' <summary>
  ''' Joins the values with the string between them. An array of strings passed alone is joined
  ''' item by item.
  ''' </summary>
  <Extension()>
  Public Function AsSeparator(s As String, ParamArray values As Object()) As String
    Return String.Join(s, values)
  End Function

  Private Delegate Function TryParser(Of T)(s As String, ByRef result As T) As Boolean

  ''' <summary>
  ''' The string parsed by <paramref name="tryParse"/>; the type's default where it does not parse.
  ''' </summary>
  Private Function Parse(Of T)(s As String, tryParse As TryParser(Of T)) As T
    Dim result As T
    tryParse(s, result)
    Return result
  End Function

  <Extension()>
  Public Function Bool(s As String) As Boolean
    Return Parse(Of Boolean)(s, AddressOf Boolean.TryParse)
  End Function

  <Extension()>
  Public Function [Short](s As String) As Short
    Return Parse(Of Short)(s, AddressOf Short.TryParse)
  End Function

  <Extension()>
  Public Function UInt(s As String) As UInteger
    Return Parse(Of UInteger)(s, AddressOf UInteger.TryParse)
  End Function

  <Extension()>
  Public Function [ULong](s As String) As ULong
    Return Parse(Of ULong)(s, AddressOf ULong.TryParse)
  End Function

  <Extension()>
  Public Function [UShort](s As String) As UShort
    Return Parse(Of UShort)(s, AddressOf UShort.TryParse)
  End Function

  <Extension()>
  Public Function [Byte](s As String) As Byte
    Return Parse(Of Byte)(s, AddressOf Byte.TryParse)
  End Function

  <Extension()>
  Public Function [SByte](s As String) As SByte
    Return Parse(Of SByte)(s, AddressOf SByte.TryParse)
  End Function

  <Extension()>
  Public Function Int(s As String) As Integer
    Return Parse(Of Integer)(s, AddressOf Integer.TryParse)
  End Function

  <Extension()>
  Public Function [Long](s As String) As Long
    Return Parse(Of Long)(s, AddressOf Long.TryParse)
  End Function

  <Extension()>
  Public Function [Decimal](s As String) As Decimal
    Return Parse(Of Decimal)(s, AddressOf Decimal.TryParse)
  End Function

  <Extension()>
  Public Function [Double](s As String) As Double
    Return Parse(Of Double)(s, AddressOf Double.TryParse)
  End Function

  <Extension()>
  Public Function ToInt16(s As String) As Short
    Return s.Short
  End Function

  <Extension()>
  Public Function ToInt32(s As String) As Integer
    Return s.Int
  End Function

  <Extension()>
  Public Function ToInt64(s As String) As Long
    Return s.Long
  End Function

  <Extension()>
  Public Function Excludes(s As String, value As String) As Boolean
    Return Not s.Contains(value)
  End Function

  <Extension()>
  Public Function Repeat(s As String, count As Integer) As String
    Return String.Concat(Enumerable.Repeat(s, count))
  End Function

  <Extension()>
  Public Function Surround(s As String, c As Char) As String
    Return c & s & c
  End Function

  <Extension()>
  Public Function Surround(s As String, value As String) As String
    Return value & s & value
  End Function

  ''' <summary>
  ''' Cyclic shift: the last <paramref name="count"/> characters move to the front.
  ''' </summary>
  <Extension()>
  Public Function ShiftRight(s As String, Optional count As Integer = 1) As String
    If s.Length = 0 Then Return s
    Return s.ShiftLeft(s.Length - count Mod s.Length)
  End Function

  ''' <summary>
  ''' Cyclic shift: the first <paramref name="count"/> characters move to the end.
  ''' </summary>
  <Extension()>
  Public Function ShiftLeft(s As String, Optional count As Integer = 1) As String
    If s.Length = 0 Then Return s
    Dim k As Integer = count Mod s.Length
    Return s.Substring(k) & s.Substring(0, k)
  End Function

  ''' <summary>
  ''' Moves the piece of <paramref name="length"/> characters that starts at index
  ''' <paramref name="start"/> by <paramref name="places"/> to the right, no further than the end.
  ''' The string is returned unchanged where the piece does not fit in it.
  ''' </summary>
  <Extension()>
  Public Function Shift(s As String, start As Integer, length As Integer, places As Integer) As String
    If start < 0 OrElse length < 0 OrElse start + length > s.Length Then Return s
    Dim rest As String = s.Remove(start, length)
    Return rest.Insert(Math.Min(start + places, rest.Length), s.Substring(start, length))
  End Function

  <Extension()>
  Public Function Left(s As String, count As Integer) As String
    Return s.Substring(0, Math.Min(count, s.Length))
  End Function

  <Extension()>
  Public Function Right(s As String, count As Integer) As String
    Return s.Substring(s.Length - Math.Min(count, s.Length))
  End Function

  ''' <summary>
  ''' Takes <paramref name="count"/> characters off each end.
  ''' </summary>
  <Extension()>
  Public Function Reduce(s As String, count As Integer) As String
    Return s.RemoveLeft(count).RemoveRight(count)
  End Function

  <Extension()>
  Public Function RemoveLeft(s As String, count As Integer) As String
    Return s.Substring(Math.Min(count, s.Length))
  End Function

  <Extension()>
  Public Function RemoveRight(s As String, count As Integer) As String
    Return s.Substring(0, s.Length - Math.Min(count, s.Length))
  End Function

  <Extension()>
  Public Function Append(s As String, c As Char, Optional count As Integer = 1) As String
    Return s & New String(c, count)
  End Function

  <Extension()>
  Public Function Append(s As String, value As String, Optional count As Integer = 1) As String
    Return s & value.Repeat(count)
  End Function

  <Extension()>
  Public Function Prepend(s As String, c As Char, Optional count As Integer = 1) As String
    Return New String(c, count) & s
  End Function

  <Extension()>
  Public Function Prepend(s As String, value As String, Optional count As Integer = 1) As String
    Return value.Repeat(count) & s
  End Function

  <Extension()>
  Public Function Occurrences(s As String, c As Char) As Integer
    Return s.Count(Function(x) x = c)
  End Function

  ''' <summary>
  ''' Counts the occurrences of <paramref name="value"/> that don't overlap.
  ''' </summary>
  <Extension()>
  Public Function Occurrences(s As String, value As String) As Integer
    Return (s.Length - s.Replace(value, "").Length) \ value.Length
  End Function

  ''' <summary>
  ''' Makes the first letter of each word upper case and leaves the rest as it is.
  ''' </summary>
  <Extension()>
  Public Function Capitalize(s As String) As String
    Dim chars As Char() = s.ToCharArray()
    For i As Integer = 0 To chars.Length - 1
      If i = 0 OrElse Char.IsWhiteSpace(chars(i - 1)) Then chars(i) = Char.ToUpper(chars(i))
    Next
    Return New String(chars)
  End Function

  <Extension()>
  Public Function IsAllUpper(s As String) As Boolean
    Return s.Any(AddressOf Char.IsLetter) AndAlso Not s.Any(AddressOf Char.IsLower)
  End Function

  <Extension()>
  Public Function IsAllLower(s As String) As Boolean
    Return s.Any(AddressOf Char.IsLetter) AndAlso Not s.Any(AddressOf Char.IsUpper)
  End Function

  ''' <summary>
  ''' The words of the string, split at white space, with no empty ones.
  ''' </summary>
  <Extension()>
  Public Function GetWords(s As String) As String()
    Return s.Split(New Char() {}, StringSplitOptions.RemoveEmptyEntries)
  End Function

  ''' <summary>
  ''' Pieces of <paramref name="size"/> characters; the last one may be shorter.
  ''' </summary>
  <Extension()>
  Public Function Cut(s As String, Optional size As Integer = 1) As String()
    Dim pieces As New List(Of String)
    For i As Integer = 0 To s.Length - 1 Step size
      pieces.Add(s.Substring(i, Math.Min(size, s.Length - i)))
    Next
    Return pieces.ToArray()
  End Function

  <Extension()>
  Public Function IfEmpty(s As String, value As String) As String
    Return If(s.Length = 0, value, s)
  End Function

  <Extension()>
  Public Function IfEmptyOrBlank(s As String, value As String) As String
    Return If(String.IsNullOrWhiteSpace(s), value, s)
  End Function
End Module
