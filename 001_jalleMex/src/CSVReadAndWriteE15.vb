' Writes the public fields of an object, or of each element of an array of objects, to Shift_JIS
' CSV files through reflection, and reads such files back into instances that already exist.
' CreateNewCSV starts a file with only a header row. WriteCSV appends one row per call, thinned by
' an interval through a per-path counter kept in two parallel shared lists, and recreates the file
' when the chart time is zero. WriteCSVHeader and WriteCSVDataLine pick the same fields in the
' same order, so columns line up behind a leading time column. The ReadCSV overloads map header
' columns to fields, then apply each data row through SetValue; failures inside the file
' operations are shown in a MessageBox rather than rethrown.
Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.FileIO

Public Class CSVReadAndWriteE15
    ''' <summary>
    ''' The private constructor keeps the class from being instantiated; every member is Shared, so
    ''' the file counters live as long as the process.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' ヘッダー：利用する型定義のフィールド・プロパティ（名称（要素数））,
    ''' 1行目以降：ヘッダーの順番でレコードのフィールド・プロパティ（値）,
    ''' </summary>
    ''' <remarks>新規ファイルとして出力します</remarks>
    Public Shared Sub CreateNewCSV(filepath As String, data As Object, Optional names As String() = Nothing, Optional checkNames As Boolean = True)
        ' Null data ends the call after a message: nothing is written and no counter is
        ' registered.
        If data Is Nothing Then
            MessageBox.Show("データがありません。")
        Else
            ' Names are checked only when given and checkNames is True; a failed check has already
            ' shown its own message, so the call then does nothing more.
            If names Is Nothing OrElse Not checkNames OrElse AllNamesExist(data, names) Then
                ' listOfFiles and listOfCounters are parallel lists: a path's position in the
                ' first is its counter's position in the second, matched by exact string, so two
                ' spellings of one path get separate counters.
                Dim index As Integer = listOfFiles.IndexOf(filepath)

                If index < 0 Then
                    listOfFiles.Add(filepath)
                    index = listOfFiles.Count - 1
                    listOfCounters.Add(0)
                Else
                    ' Setting the counter to zero makes the next WriteCSV call for this path write
                    ' a data row.
                    listOfCounters(index) = 0
                End If

                Dim writer As StreamWriter = Nothing

                Try
                    ' False overwrites any existing file, so after this call the file holds only
                    ' the header.
                    writer = New StreamWriter(filepath, False, SHIFT_JIS)
                    WriteCSVHeader(writer, data, names)
                Catch ex As Exception
                    MessageBox.Show("ファイルの書き込みに失敗しました。" & Environment.NewLine & ex.Message)
                Finally
                    If writer IsNot Nothing Then
                        ' Closing in Finally flushes and releases the file even when a write
                        ' throws.
                        writer.Close()
                    End If
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' 指定した間隔でCSVを出力します
    ''' </summary>
    Public Shared Sub WriteCSV(filepath As String, chartTime As Double, data As Object, interval As Integer, Optional names As String() = Nothing, Optional checkNames As Boolean = True)
        If data Is Nothing Then
            MessageBox.Show("データがありません。")
        Else
            If names Is Nothing OrElse Not checkNames OrElse AllNamesExist(data, names) Then
                Dim index As Integer = listOfFiles.IndexOf(filepath)
                ' counter holds the number of calls since the last written row for this path.
                Dim counter As Integer = 0

                If index < 0 Then
                    listOfFiles.Add(filepath)
                    index = listOfFiles.Count - 1
                    listOfCounters.Add(0)
                Else
                    counter = listOfCounters(index)
                End If

                Dim writer As StreamWriter = Nothing

                Try
                    ' A chart time of exactly zero starts a run: the file is recreated with a
                    ' header and the counter restarts, so that call always writes a row. Any other
                    ' time appends.
                    If chartTime = 0 Then
                        writer = New StreamWriter(filepath, False, SHIFT_JIS)
                        WriteCSVHeader(writer, data, names)
                        counter = 0
                    Else
                        writer = New StreamWriter(filepath, True, SHIFT_JIS)
                    End If

                    If counter = 0 Then
                        WriteCSVDataLine(writer, chartTime, data, names)
                    End If

                    ' The counter cycles through 0 to interval-1. With interval 3 it goes 0,1,2,0,
                    ' so calls 1, 4 and 7 write rows; an interval of 1 or less keeps it at 0, so
                    ' every call writes.
                    If counter >= interval - 1 Then
                        counter = 0
                    Else
                        counter = counter + 1
                    End If

                    ' The counter is stored only after the writes succeed; if a write throws, the
                    ' path keeps its previous count.
                    listOfCounters(index) = counter
                Catch ex As Exception
                    MessageBox.Show("ファイルの書き込みに失敗しました。" & Environment.NewLine & ex.Message)
                Finally
                    If writer IsNot Nothing Then
                        writer.Close()
                    End If
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Compares the requested names with the public field names of data's type, or of its element
    ''' type for arrays, and lists every missing name in one message. Properties are not counted,
    ''' only fields.
    ''' </summary>
    Private Shared Function AllNamesExist(data As Object, names As String()) As Boolean
        Dim type As Type = data.GetType()
        Dim fields As System.Reflection.FieldInfo()

        If type.IsArray Then
            fields = type.GetElementType().GetFields()
        Else
            fields = type.GetFields()
        End If

        Dim fieldNames As New HashSet(Of String)

        For Each field In fields
            fieldNames.Add(field.Name)
        Next

        Dim notFoundNames As New List(Of String)

        For Each name As String In names
            If Not fieldNames.Contains(name) Then
                notFoundNames.Add(name)
            End If
        Next

        If notFoundNames.Count > 0 Then
            ' 変数名が見つかりません。変数名を確認してください。
            Dim message As String =
                "以下の変数を出力できませんでした。出力する変数の名前を確認してください。"

            For Each name As String In notFoundNames
                message += """" & name & """, "
            Next

            ' Drops the trailing ", " left by the loop.
            message = message.Substring(0, message.Length - 2)
            MessageBox.Show(message)
        End If

        ' Returns True only when every name matched; an empty names array also gives True.
        Return notFoundNames.Count = 0
    End Function

    ''' <summary>
    ''' Writes the fixed "time" column, then one quoted column per written field, each followed by a
    ''' comma, so the line ends with a trailing comma. It must pick the same fields in the same
    ''' order as WriteCSVDataLine, or the data columns shift.
    ''' </summary>
    Private Shared Sub WriteCSVHeader(writer As StreamWriter, data As Object, names As String())
        ' 時間を示す項目
        writer.Write("""time"",")

        Dim type As Type = data.GetType()
        Dim fields As System.Reflection.FieldInfo()

        If type.IsArray Then
            fields = type.GetElementType().GetFields()
        Else
            fields = type.GetFields()
        End If

        ' 配列の要素数を列挙
        If type.IsArray Then
            Dim dataArray As Array = CType(data, Array)

            ' Columns are written element by element. With fields a and b and two elements the
            ' header is "time","a(0)","b(0)","a(1)","b(1)", and the array overload of ReadCSV
            ' relies on this layout.
            For i As Integer = 0 To dataArray.GetUpperBound(0)
                For Each field In fields
                    ' Only value-type and String fields that are neither Const nor ReadOnly get a
                    ' column; this is the same set that WriteCSVDataLine writes values for.
                    If (field.FieldType.IsValueType OrElse field.FieldType Is GetType(String)) AndAlso Not field.IsLiteral AndAlso Not field.IsInitOnly Then
                        Dim name As String = field.Name

                        ' The names filter uses the bare field name, so it applies to every
                        ' element alike.
                        If names Is Nothing OrElse names.Contains(name) Then
                            writer.Write("""" & name & "(" & i & ")"",")
                        End If
                    End If
                Next
            Next
        Else
            For Each field In fields
                If (field.FieldType.IsValueType OrElse field.FieldType Is GetType(String)) AndAlso Not field.IsLiteral AndAlso Not field.IsInitOnly Then
                    Dim name As String = field.Name

                    If names Is Nothing OrElse names.Contains(name) Then
                        writer.Write("""" & name & """,")
                    End If
                End If
            Next
        End If

        writer.WriteLine()
    End Sub

    ''' <summary>
    ''' Writes one row in WriteCSVHeader's column order, with the chart time first and each value
    ''' quoted and followed by a comma.
    ''' </summary>
    Private Shared Sub WriteCSVDataLine(writer As StreamWriter, charttime As Double, data As Object, names As String())
        Dim type As Type = data.GetType()
        Dim fields As System.Reflection.FieldInfo()

        If type.IsArray Then
            fields = type.GetElementType().GetFields()
        Else
            fields = type.GetFields()
        End If

        ' The time column uses the same E15 format as the numeric fields.
        writer.Write("""" & charttime.ToString(FORMAT) & """,")

        If data.GetType().IsArray Then
            Dim dataArray As Array = CType(data, Array)

            For i As Integer = 0 To dataArray.GetUpperBound(0)
                For Each field In fields
                    ' Reference-type fields other than String fall through both branches below and
                    ' write nothing, which matches the header giving them no column.
                    If Not field.IsLiteral AndAlso Not field.IsInitOnly Then
                        Dim name As String = field.Name

                        If names Is Nothing OrElse names.Contains(name) Then
                            ' Text is quoted with its quotes doubled, so a"b becomes "a""b".
                            If field.FieldType Is GetType(String) OrElse field.FieldType Is GetType(Boolean) OrElse field.FieldType Is GetType(Date) OrElse field.FieldType Is GetType(Char) Then
                                writer.Write("""" & Replace(CStr(field.GetValue(dataArray(i))), """", """""") & """,")
                            ElseIf field.FieldType.IsValueType Then
                                ' Other value types go through Double in E15 form with the
                                ' current culture, so 1.5 becomes "1.500000000000000E+000".
                                writer.Write("""" & (CDbl(field.GetValue(dataArray(i)))).ToString(FORMAT) & """,")
                            End If
                        End If
                    End If
                Next
            Next
        Else
            ' The same per-field rules as the array branch, with values read from data itself.
            For Each field In fields
                If Not field.IsLiteral AndAlso Not field.IsInitOnly Then
                    Dim name As String = field.Name

                    If names Is Nothing OrElse names.Contains(name) Then
                        If field.FieldType Is GetType(String) OrElse field.FieldType Is GetType(Boolean) OrElse field.FieldType Is GetType(Date) OrElse field.FieldType Is GetType(Char) Then
                            writer.Write("""" & Replace(CStr(field.GetValue(data)), """", """""") & """,")
                        ElseIf field.FieldType.IsValueType Then
                            writer.Write("""" & (CDbl(field.GetValue(data))).ToString(FORMAT) & """,")
                        End If
                    End If
                End If
            Next
        End If

        writer.WriteLine()
    End Sub

    ''' <summary>
    ''' 1行目：ヘッダー，2行目以降：データとして，
    ''' ヘッダー：変数名（配列の場合 変数名(n)），配列はインスタンス化してから使用してください
    ''' </summary>
    Public Shared Sub ReadCSV(filepath As String, data As Object, Optional names As String() = Nothing)
        ' A missing file returns without any message.
        If IO.File.Exists(filepath) Then
            If data Is Nothing Then
                MessageBox.Show("配列が空、または要素がインスタンス化されていません。")
            Else
                Dim reader As TextFieldParser = Nothing

                Try
                    ' TextFieldParser strips the enclosing quotes and turns doubled quotes back
                    ' into one, which undoes the quoting done by WriteCSVDataLine.
                    reader = New TextFieldParser(filepath, SHIFT_JIS)
                    reader.TextFieldType = FieldType.Delimited
                    reader.SetDelimiters(",")
                    ' Only public fields are mapped. Header text must equal a field name exactly,
                    ' so "a" matches but an array-style "a(0)" matches nothing here.
                    Dim fields As System.Reflection.FieldInfo() = data.GetType().GetFields()
                    Dim lines As String() = reader.ReadFields()
                    ' One slot per header column. A value of -1 marks a column with no field: the
                    ' time column, which is never mapped, and the empty column left by the
                    ' trailing comma.
                    Dim fieldIndex As Integer() = New Integer(lines.GetUpperBound(0)) {}

                    For i As Integer = 0 To lines.GetUpperBound(0)
                        fieldIndex(i) = -1
                    Next

                    For i As Integer = 1 To lines.GetUpperBound(0)
                        For j As Integer = 0 To fields.GetUpperBound(0)
                            ' 単一インスタンスの場合，対応する変数・プロパティの値を代入します
                            If lines(i) = fields(j).Name Then
                                fieldIndex(i) = j
                                Exit For
                            End If
                        Next
                    Next

                    ' Every data row is applied to the same object in turn, so each field ends up
                    ' with the value from the last row where its cell was not empty.
                    While Not reader.EndOfData
                        lines = reader.ReadFields()

                        For i As Integer = 1 To lines.GetUpperBound(0)
                            ' Empty cells leave the field unchanged. A row with more cells than
                            ' the header indexes past fieldIndex, and reading ends in the Catch
                            ' message.
                            If fieldIndex(i) >= 0 AndAlso lines(i) <> String.Empty Then
                                Dim field As System.Reflection.FieldInfo = fields(fieldIndex(i))

                                If names Is Nothing OrElse names.Contains(field.Name) Then
                                    SetValue(field, lines(i), data)
                                End If
                            End If
                        Next
                    End While
                Catch ex As Exception
                    MessageBox.Show("ファイルの読み込みに失敗しました。" & Environment.NewLine & ex.Message)
                Finally
                    If reader IsNot Nothing Then
                        reader.Close()
                    End If
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' 1行目：ヘッダー，2行目以降：データとして，
    ''' ヘッダー：変数名（配列の場合 変数名(n)），配列はインスタンス化してから使用してください
    ''' </summary>
    Public Shared Sub ReadCSV(filepath As String, dataArray As Object(), Optional names As String() = Nothing)
        If IO.File.Exists(filepath) Then
            ' Only the first element is checked for Nothing; the fields come from the array's
            ' runtime element type.
            If dataArray.Length = 0 OrElse dataArray(0) Is Nothing Then
                MessageBox.Show("配列が空、または要素がインスタンス化されていません。")
            Else
                Dim reader As TextFieldParser = Nothing

                Try
                    reader = New TextFieldParser(filepath, SHIFT_JIS)
                    reader.TextFieldType = FieldType.Delimited
                    reader.SetDelimiters(",")
                    Dim fields As System.Reflection.FieldInfo() = dataArray.GetType().GetElementType().GetFields()
                    Dim lines As String() = reader.ReadFields()
                    ' arrayCount is the number of columns per element. Column 1 is taken to be
                    ' "name(0)"; cutting "(0)" and appending "(1)" finds where element 1 starts.
                    ' For the header time,a(0),b(0),a(1),b(1), "a(1)" is at index 3, so arrayCount
                    ' is 2.
                    Dim arrayCount As Integer = Array.IndexOf(lines, lines(1).Substring(0, lines(1).Length - 3) & "(1)") - 1

                    ' In a one-element file "(1)" is absent, so IndexOf gives -1 and arrayCount is
                    ' -2. All columns after time are then treated as one element.
                    If arrayCount < 0 Then
                        arrayCount = lines.Length - 1
                    End If

                    Dim fieldIndex As Integer() = New Integer(lines.GetUpperBound(0)) {}

                    For i As Integer = 0 To arrayCount
                        fieldIndex(i) = -1
                    Next

                    ' 配列の場合0番目に注目します
                    For i As Integer = 1 To arrayCount
                        ' Only element 0's columns are matched by name; the header names of later
                        ' elements are never checked.
                        For j As Integer = 0 To fields.GetUpperBound(0)
                            ' 単一インスタンスの場合，対応する変数・プロパティの値を代入します
                            ' 配列の場合"名前(1)"，"名前(2)"についても考えます
                            If lines(i) = fields(j).Name & "(0)" Then
                                fieldIndex(i) = j
                                Exit For
                            End If
                        Next
                    Next

                    ' コピー
                    For i As Integer = arrayCount + 1 To lines.GetUpperBound(0)
                        ' Later columns reuse the mapping from the same position in element 0.
                        ' With arrayCount 2, columns 3 and 4 copy from 1 and 2, and the trailing
                        ' empty column 5 copies column 3's mapping, but its empty cell is skipped
                        ' below.
                        fieldIndex(i) = fieldIndex(i - arrayCount)
                    Next

                    While Not reader.EndOfData
                        lines = reader.ReadFields()

                        For i As Integer = 1 To lines.GetUpperBound(0)
                            If fieldIndex(i) >= 0 AndAlso lines(i) <> String.Empty Then
                                Dim field As System.Reflection.FieldInfo = fields(fieldIndex(i))

                                If names Is Nothing OrElse names.Contains(field.Name) Then
                                    ' Column i belongs to element (i-1)\arrayCount, so columns 1
                                    ' and 2 go to element 0 and columns 3 and 4 go to element 1.
                                    ' If the file has more elements than dataArray, the index runs
                                    ' past the end and reading stops in the Catch, with earlier
                                    ' cells already set.
                                    SetValue(field, lines(i), dataArray((i - 1) \ arrayCount))
                                End If
                            End If
                        Next
                    End While
                Catch ex As Exception
                    MessageBox.Show("ファイルの読み込みに失敗しました。" & Environment.NewLine & ex.Message)
                Finally
                    If reader IsNot Nothing Then
                        reader.Close()
                    End If
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Parses the text into the field's type and stores it on obj. Parsing uses the current
    ''' culture, as the writers' ToString calls do.
    ''' </summary>
    Private Shared Sub SetValue(field As System.Reflection.FieldInfo, valueString As String, obj As Object)
        If field.FieldType Is GetType(Double) Then
            Dim value As Double = Double.Parse(valueString)
            field.SetValue(obj, value)
        ElseIf field.FieldType Is GetType(Integer) Then
            ' The Float style accepts the E15 text written for whole numbers, so
            ' "3.000000000000000E+000" becomes 3.
            Dim value As Integer = Integer.Parse(valueString, Globalization.NumberStyles.Float)
            field.SetValue(obj, value)
        ElseIf field.FieldType Is GetType(Decimal) Then
            Dim value As Decimal = Decimal.Parse(valueString, Globalization.NumberStyles.Float)
            field.SetValue(obj, value)
        ElseIf field.FieldType Is GetType(Long) Then
            Dim value As Long = Long.Parse(valueString, Globalization.NumberStyles.Float)
            field.SetValue(obj, value)
        ElseIf field.FieldType Is GetType(Boolean) Then
            ' Boolean.Parse accepts the "True" and "False" text that CStr writes.
            Dim value As Boolean = Boolean.Parse(valueString)
            field.SetValue(obj, value)
        ElseIf field.FieldType Is GetType(String) Then
            field.SetValue(obj, valueString)
        Else
            ' Any other field type, including the Date and Char columns that WriteCSVDataLine does
            ' write, raises this exception. ReadCSV catches and shows it, and the remaining rows
            ' are not read.
            Throw New IOException("変換対象外の型が含まれています。")
        End If
    End Sub

    ''' <summary>
    ''' The same encoding is used for writing and reading, so files round-trip.
    ''' </summary>
    Private Shared SHIFT_JIS As System.Text.Encoding = Encoding.GetEncoding("Shift_JIS")
    Private Shared FORMAT As String = "E15"

    ''' <summary>
    ''' Holds the per-path interval counters shared by CreateNewCSV and WriteCSV; entries are never
    ''' removed.
    ''' </summary>
    Private Shared listOfFiles As New List(Of String)
    Private Shared listOfCounters As New List(Of Integer)
End Class
