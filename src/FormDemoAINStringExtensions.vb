' A Windows Forms demo that runs the string extension methods imported from
' AINStringUtils.AINStringExtensions on the text typed into TextBoxTestString and shows one
' labelled line per call in TextBoxResults. The form's Load handler and the input box's
' TextChanged handler both call UpdateTextBoxResults. That method rebuilds the whole report from
' the current input every time, so the output always matches what is in the box. No state is kept
' between updates.
Imports AINStringUtils.AINStringExtensions

Public Class FormDemoAINStringExtensions
  ''' <summary>
  ''' Builds the report once at startup so that the results box already shows output for whatever
  ''' text the input box holds before the user edits it.
  ''' </summary>
  Private Sub FormDemoAINStringExtensions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    UpdateTextBoxResults()
  End Sub

  ''' <summary>
  ''' Builds the report by appending one labelled line per extension call to a local string, then
  ''' assigns it to the results box in one step. The lines appear in the order of the appends below.
  ''' Each line ends with vbCrLf, so every result sits on its own line.
  ''' </summary>
  Private Sub UpdateTextBoxResults()
    Dim resultString As String = ""
    ' Reads the input text once, so every line of one report describes the same value even if the
    ' box changes during the update.
    Dim testString As String = TextBoxTestString.Text

    Dim charsArray As Char()
    charsArray = New Char() {"^"c, "%"c, "$"c}

    ' IIf evaluates both branches and returns Object, which & turns back into text. Both branches
    ' here are constant strings, so evaluating both has no side effects. Boolean results are shown
    ' as "Да" or "Нет" throughout.
    resultString &= "Входная строка == null или пустая?: " & IIf(testString.IsStringNullOrEmpty, "Да", "Нет") & vbCrLf
    resultString &= "Количество согласных: " & testString.GetConsonantsCount & vbCrLf
    resultString &= "Количество гласных: " & testString.GetVowelsCount & vbCrLf
    resultString &= "Количество whitespace-символов: " & testString.GetWhiteSpacesCount & vbCrLf
    resultString &= "Количество цифровых символов: " & testString.GetDigitsCount & vbCrLf
    resultString &= "Содержит только цифры?: " & IIf(testString.ContainsOnlyDigits, "Да", "Нет") & vbCrLf
    resultString &= "Содержит только буквы?: " & IIf(testString.ContainsOnlyLetters, "Да", "Нет") & vbCrLf
    resultString &= "Содержит только whitespace-символы?: " & IIf(testString.ContainsOnlyWhiteSpace, "Да", "Нет") & vbCrLf
    resultString &= "Содержит спецсимволы?: " & IIf(testString.ContainsSpecialSymbols, "Да", "Нет") & vbCrLf
    resultString &= "Содержит указанные спецсимволы? (^ % $): " & IIf(testString.ContainsSpecialSymbols(charsArray), "Да", "Нет") & vbCrLf
    resultString &= "Является палиндромом?: " & IIf(testString.IsPalindrome, "Да", "Нет") & vbCrLf
    resultString &= "Является пустой строкой?: " & IIf(testString.IsEmpty, "Да", "Нет") & vbCrLf
    resultString &= "Не является пустой строкой?: " & IIf(testString.IsNotEmpty, "Да", "Нет") & vbCrLf
    resultString &= "Длина равна 5?: " & IIf(testString.LengthEquals(5), "Да", "Нет") & vbCrLf
    resultString &= "Длина является чётной?: " & IIf(testString.LengthIsEven, "Да", "Нет") & vbCrLf
    resultString &= "Длина является нечётной?: " & IIf(testString.LengthIsOdd, "Да", "Нет") & vbCrLf
    resultString &= "Длина от 5 до 10?: " & IIf(testString.LengthBetween(5, 10), "Да", "Нет") & vbCrLf
    resultString &= "Заканчивается новой строкой?: " & IIf(testString.EndsWithNewLine, "Да", "Нет") & vbCrLf
    resultString &= "Заканчивается символами возврата каретки и перевода на новую строку?: " & IIf(testString.EndsWithCrLf, "Да", "Нет") & vbCrLf
    resultString &= "Заканчивается цифрой?: " & IIf(testString.EndsWithDigit, "Да", "Нет") & vbCrLf
    resultString &= "Перевёрнутая строка: " & testString.GetReversed & vbCrLf
    resultString &= "Запятая после каждого символа: " & testString.AfterEach(",") & vbCrLf
    resultString &= "Запятая после каждого 2го символа: " & testString.AfterEach(",", 2) & vbCrLf
    resultString &= "Запятая после каждого 2го символа, исключая последний символ: " & testString.AfterEach(",", 2, True) & vbCrLf
    resultString &= "Строка - как разделитель между символами 'A' и 'B': " & testString.AsSeparator("A"c, "B"c) & vbCrLf
    resultString &= "Строка - как разделитель между строками 'one' и 'two': " & testString.AsSeparator("one", "two") & vbCrLf
    resultString &= "Строка - как разделитель между цифрами 1, 2, 3 и 4: " & testString.AsSeparator(1, 2, 3, 4) & vbCrLf
    resultString &= "Преобразование в тип Boolean: " & testString.Bool & vbCrLf
    resultString &= "Преобразование в тип Short: " & testString.Short & vbCrLf
    resultString &= "Преобразование в тип UInteger: " & testString.UInt & vbCrLf
    resultString &= "Преобразование в тип ULong: " & testString.ULong & vbCrLf
    resultString &= "Преобразование в тип UShort: " & testString.UShort & vbCrLf
    resultString &= "Преобразование в тип Byte: " & testString.Byte & vbCrLf
    resultString &= "Преобразование в тип SByte: " & testString.SByte & vbCrLf
    resultString &= "Преобразование в тип Integer: " & testString.Int & vbCrLf
    resultString &= "Преобразование в тип Long: " & testString.Long & vbCrLf
    resultString &= "Преобразование в тип Decimal: " & testString.Decimal & vbCrLf
    resultString &= "Преобразование в тип Double: " & testString.Double & vbCrLf
    resultString &= "Преобразование в тип Short (Int16): " & testString.ToInt16 & vbCrLf
    resultString &= "Преобразование в тип Integer (Int32): " & testString.ToInt32 & vbCrLf
    resultString &= "Преобразование в тип Long (Int64): " & testString.ToInt64 & vbCrLf
    resultString &= "Исключает строку 'test'?: " & IIf(testString.Excludes("test"), "Да", "Нет") & vbCrLf
    resultString &= "Повторить строку 3 раза: " & testString.Repeat(3) & vbCrLf
    resultString &= "Окружить строку символом ~ слева и справа: " & testString.Surround("~"c) & vbCrLf
    resultString &= "Окружить строку строкой ~~~ слева и справа: " & testString.Surround("~~~") & vbCrLf
    resultString &= "Сдвиг вправо на 1 символ: " & testString.ShiftRight & vbCrLf
    resultString &= "Сдвиг вправо на 2 символа: " & testString.ShiftRight(2) & vbCrLf
    resultString &= "Сдвиг влево на 1 символ: " & testString.ShiftLeft & vbCrLf
    resultString &= "Сдвиг влево на 3 символа: " & testString.ShiftLeft(3) & vbCrLf
    ' The label reads the three arguments as start position 1, length 2 and a move of 3 places to
    ' the right.
    resultString &= "Сдвиг с 1-й позиции длиной в 2 символа на 3 позиции вправо: " & testString.Shift(1, 2, 3) & vbCrLf
    resultString &= "Взять 2 символа слева: " & testString.Left(2) & vbCrLf
    resultString &= "Взять 3 символа справа: " & testString.Right(3) & vbCrLf
    resultString &= "Сократить слева и справа на 1 символ: " & testString.Reduce(1) & vbCrLf
    resultString &= "Удалить 2 символа слева: " & testString.RemoveLeft(2) & vbCrLf
    resultString &= "Удалить 3 символа справа: " & testString.RemoveRight(3) & vbCrLf
    resultString &= "Добавление символа 'a' в конец строки: " & testString.Append("a"c) & vbCrLf
    resultString &= "Добавление символа 'a' 3 раза в конец строки: " & testString.Append("a"c, 3) & vbCrLf
    resultString &= "Добавление строки '_postfix' в конец строки: " & testString.Append("_postfix") & vbCrLf
    resultString &= "Добавление строки '_postfix' 2 раза в конец строки: " & testString.Append("_postfix", 2) & vbCrLf
    resultString &= "Добавление символа 'b' в начало строки: " & testString.Prepend("b"c) & vbCrLf
    resultString &= "Добавление символа 'b' 2 раза в начало строки: " & testString.Prepend("b"c, 2) & vbCrLf
    resultString &= "Добавление строки 'prefix_' в начало строки: " & testString.Prepend("prefix_") & vbCrLf
    resultString &= "Добавление строки 'prefix_' 2 раза в начало строки: " & testString.Prepend("prefix_", 2) & vbCrLf
    resultString &= "Сколько раз встречается символ 'b' в строке: " & testString.Occurrences("b"c) & vbCrLf
    resultString &= "Сколько раз встречается подстрока 'test' в строке: " & testString.Occurrences("test") & vbCrLf
    resultString &= "Каждое слово строки сделать с заглавной буквы: " & testString.Capitalize & vbCrLf
    resultString &= "Все символы строки - в верхнем регистре?: " & IIf(testString.IsAllUpper, "Да", "Нет") & vbCrLf
    resultString &= "Все символы строки - в нижнем регистре?: " & IIf(testString.IsAllLower, "Да", "Нет") & vbCrLf
    resultString &= "Получить слова из строки и подсчитать их количество: " & testString.GetWords.Count & vbCrLf
    resultString &= "Отделить слова строки друг от друга символом | : " & "|".AsSeparator(testString.GetWords) & vbCrLf
    resultString &= "Отделить символы строки друг от друга символом | :" & "|".AsSeparator(testString.Cut) & vbCrLf
    resultString &= "Отделить каждые 2 символа строки друг от друга символом | :" & "|".AsSeparator(testString.Cut(2)) & vbCrLf
    resultString &= "Если строка пустая - вернуть test, иначе саму строку: " & testString.IfEmpty("test") & vbCrLf
    resultString &= "Если строка пустая или содержит whitespace символы, вернуть test, иначе саму строку: " & testString.IfEmptyOrBlank("test") & vbCrLf

    ' The text box is assigned once per update rather than after each line.
    TextBoxResults.Text = resultString
  End Sub

  ''' <summary>
  ''' Fires on every edit, so the whole list of calls above runs again on each keystroke.
  ''' </summary>
  Private Sub TextBoxTestString_TextChanged(sender As Object, e As EventArgs) Handles TextBoxTestString.TextChanged
    UpdateTextBoxResults()
  End Sub
End Class
