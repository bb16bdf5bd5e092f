' Writes the public fields of an object, or of each element of an array of objects, to a Shift_JIS
' CSV file with a leading time column, and reads such files back into those fields by reflection.
' CreateNewCSV, or a WriteCSV call with chartTime 0, overwrites the file with a header. Later
' WriteCSV calls append a row only on every interval-th call, using a per-path counter held in two
' shared parallel lists. ReadCSV maps header names back to fields, with "name(i)" headers sending
' columns to array element i, and SetValue parses each cell by the field's type.
Option Explicit On

Public Class CSVReadAndWriteE15

    ''' <summary>
    ''' Every writer and parser here uses this encoding, so a file must be read with the encoding it
    ''' was written with.
    ''' </summary>
    Private Shared SHIFT_JIS As Text.Encoding = Text.Encoding.GetEncoding("Shift_JIS")
    ''' <summary>
    ''' Numbers are written in scientific notation with 15 decimals. For example, 12.5 becomes
    ''' 1.250000000000000E+001, which SetValue parses back.
    ''' </summary>
    Private Shared FORMAT As String = "E15"
    ''' <summary>
    ''' These are parallel lists: a path's counter sits at the same index as the path in
    ''' listOfFiles. Entries are only ever added, and they last as long as the process.
    ''' </summary>
    Private Shared listOfFiles As New List(Of String)
    Private Shared listOfCounters As New List(Of Integer)

    ''' <summary>
    ''' Private, so the class is used only through its shared members.
    ''' </summary>
    Private Sub New()
    End Sub

    'CSVファイルの新規作成（既存のファイルは上書きされます）
    Public Shared Sub CreateNewCSV(filepath As String, data As Object, Optional names As String() = Nothing, Optional checkNames As Boolean = True)
        ' If data is Nothing, or AllNamesExist rejects the names, the call ends before the file is
        ' touched or the counter is reset.
        If data Is Nothing Then
            MessageBox.Show("データがありません。")
            Exit Sub
        End If
        If names IsNot Nothing AndAlso checkNames Then
            If Not AllNamesExist(data, names) Then Exit Sub
        End If
        'リストにファイルが登録されていなければカウンタ付きで登録、存在すればカウンタを0にリセット
        Dim indexIfExists = listOfFiles.IndexOf(filepath)
        If indexIfExists < 0 Then
            listOfFiles.Add(filepath)
            indexIfExists = listOfFiles.Count - 1
            listOfCounters.Add(0)
        Else
            listOfCounters(indexIfExists) = 0
        End If
        Dim writer As IO.StreamWriter = Nothing
        Try
            ' False overwrites any existing file. Only the header is written here, so the next
            ' WriteCSV call, seeing counter 0, adds the first row.
            writer = New IO.StreamWriter(filepath, False, SHIFT_JIS)
            WriteCSVHeader(writer, data, names)
        Catch ex As Exception
            MessageBox.Show("ファイルの書き込みに失敗しました。" & Environment.NewLine & ex.Message)
        Finally
            If writer IsNot Nothing Then
                writer.Close()
            End If
        End Try
    End Sub

    '渡されたデータオブジェクトのフィールドから変数を取得し、指定された間隔でCSVに書き込む
    Public Shared Sub WriteCSV(filepath As String, chartTime As Double, data As Object,
                               interval As Integer, Optional names As String() = Nothing, Optional checkNames As Boolean = True)

        If data Is Nothing Then
            MessageBox.Show("データがありません。")
            Exit Sub
        End If

        If names IsNot Nothing AndAlso checkNames Then
            If Not AllNamesExist(data, names) Then Exit Sub
        End If

        ' Registers the path as CreateNewCSV does, but an existing counter is kept so sampling
        ' continues across calls.
        Dim indexIfExists = listOfFiles.IndexOf(filepath)
        Dim lineCount As Integer
        If indexIfExists < 0 Then
            listOfFiles.Add(filepath)
            indexIfExists = listOfFiles.Count - 1
            listOfCounters.Add(0)
            lineCount = 0
        Else
            lineCount = listOfCounters(indexIfExists)
        End If

        Dim writer As IO.StreamWriter = Nothing
        Try
            ' chartTime 0 marks the start of a run: the file is overwritten with a fresh header
            ' and the counter restarts, so the row at time 0 is always written.
            If chartTime = 0 Then
                writer = New IO.StreamWriter(filepath, False, SHIFT_JIS)
                WriteCSVHeader(writer, data, names)
                lineCount = 0
            Else
                writer = New IO.StreamWriter(filepath, True, SHIFT_JIS)
            End If

            ' A row is written only when the counter is 0. With interval 3, successive calls see
            ' counters 0, 1, 2, 0, so calls 1, 4 and 7 write rows. An interval of 1 or less writes
            ' on every call.
            If lineCount = 0 Then
                WriteCSVDataLine(writer, chartTime, data, names)
            End If
            If lineCount >= interval - 1 Then
                lineCount = 0
            Else
                lineCount += 1
            End If

            ' The counter is stored only after a successful write; if opening or writing throws,
            ' it keeps its old value.
            listOfCounters(indexIfExists) = lineCount

        Catch ex As Exception
            MessageBox.Show("ファイルの書き込みに失敗しました。" & Environment.NewLine & ex.Message)
        Finally
            If writer IsNot Nothing Then
                writer.Close()
            End If
        End Try

    End Sub

    Private Shared Function AllNamesExist(data As Object, names As String()) As Boolean
        Dim fields() As Reflection.FieldInfo
        Dim dt As Type = data.GetType
        ' For an array, names are checked against the element type's public fields. A field the
        ' writers skip (Const, ReadOnly, or a reference type other than String) still counts as
        ' valid here.
        If dt.IsArray Then
            fields = dt.GetElementType.GetFields
        Else
            fields = dt.GetFields
        End If
        Dim validNames As New HashSet(Of String)
        For Each field In fields
            validNames.Add(field.Name)
        Next
        Dim notExistNames As New List(Of String)
        For Each name In names
            If Not validNames.Contains(name) Then
                notExistNames.Add(name)
            End If
        Next
        If notExistNames.Count > 0 Then
            Dim errorMsg As String = "以下の変数を出力できませんでした。出力する変数の名前を確認してください。"
            For Each notExistName In notExistNames
                errorMsg &= """" & notExistName & """, "
            Next
            ' Removes the trailing comma and space left after the last name.
            errorMsg = errorMsg.Substring(0, errorMsg.Length - 2)
            MessageBox.Show(errorMsg)
        End If
        Return notExistNames.Count = 0
    End Function

    'ヘッダ行の書き込み
    Private Shared Sub WriteCSVHeader(writer As IO.StreamWriter, data As Object, names As String())
        ' Every cell, including this one, is quoted and followed by a comma, so each line ends
        ' with an empty trailing field that ReadCSV ignores.
        writer.Write("""time"",")
        Dim fields() As Reflection.FieldInfo
        Dim dt As Type = data.GetType
        If dt.IsArray Then
            fields = dt.GetElementType.GetFields
        Else
            fields = dt.GetFields
        End If
        If dt.IsArray Then
            Dim array As System.Array = CType(data, System.Array)
            ' Columns are grouped by element: fields a and b over two elements give a(0), b(0),
            ' a(1), b(1). The array overload of ReadCSV relies on this order and on the (0) and
            ' (1) suffixes.
            For i = 0 To array.GetUpperBound(0)
                For Each field In fields
                    ' Only fields of a value type or String that are neither Const nor ReadOnly
                    ' get a column. WriteCSVDataLine applies the same filter, so its cells line up
                    ' with these headers.
                    If field.FieldType.IsValueType OrElse field.FieldType Is (GetType(String)) Then
                        If Not field.IsLiteral AndAlso Not field.IsInitOnly Then
                            Dim fieldName = field.Name
                            If names Is Nothing OrElse names.Contains(fieldName) Then
                                writer.Write("""" & fieldName & "(" & CStr(i) & ")"",")
                            End If
                        End If
                    End If
                Next
            Next
        Else
            For Each field In fields
                If field.FieldType.IsValueType OrElse field.FieldType Is (GetType(String)) Then
                    If Not field.IsLiteral AndAlso Not field.IsInitOnly Then
                        Dim fieldName = field.Name
                        If names Is Nothing OrElse names.Contains(fieldName) Then
                            writer.Write("""" & fieldName & """,")
                        End If
                    End If
                End If
            Next
        End If
        writer.WriteLine()
    End Sub

    'データ行の書き込み
    Private Shared Sub WriteCSVDataLine(writer As IO.StreamWriter, charttime As Double, data As Object, names As String())
        Dim fields() As Reflection.FieldInfo
        Dim dt As Type = data.GetType
        If dt.IsArray Then
            fields = dt.GetElementType.GetFields
        Else
            fields = dt.GetFields
        End If

        ' The time uses the same E15 format as the numeric fields.
        writer.Write("""" & charttime.ToString(FORMAT) & """,")

        If data.GetType.IsArray Then
            Dim array As System.Array = CType(data, System.Array)
            For i = 0 To array.GetUpperBound(0)
                For Each field In fields
                    If Not field.IsLiteral AndAlso Not field.IsInitOnly Then
                        Dim fieldName = field.Name
                        If names Is Nothing OrElse names.Contains(fieldName) Then
                            ' Strings, Booleans, dates and characters are written as text with
                            ' their quotes doubled; a Boolean gives "True" or "False", which
                            ' Boolean.Parse reads back. A Nothing string becomes an empty cell,
                            ' which ReadCSV skips.
                            If field.FieldType Is (GetType(String)) OrElse field.FieldType Is GetType(Boolean) OrElse field.FieldType Is GetType(Date) OrElse field.FieldType Is GetType(Char) Then
                                writer.Write("""" & Replace(CStr(field.GetValue(array(i))), """", """""") & """,")
                            ElseIf field.FieldType.IsValueType Then
                                ' Every other value type is converted to Double before formatting,
                                ' so an integer 3 comes out as 3.000000000000000E+000, which
                                ' SetValue reads back using Float number styles.
                                writer.Write("""" & CDbl(field.GetValue(array(i))).ToString(FORMAT) & """,")
                            End If
                        End If
                    End If
                Next
            Next
        Else
            For Each field In fields
                If Not field.IsLiteral AndAlso Not field.IsInitOnly Then
                    Dim fieldName = field.Name
                    If names Is Nothing OrElse names.Contains(fieldName) Then
                        If field.FieldType Is (GetType(String)) OrElse field.FieldType Is GetType(Boolean) OrElse field.FieldType Is GetType(Date) OrElse field.FieldType Is GetType(Char) Then
                            writer.Write("""" & Replace(CStr(field.GetValue(data)), """", """""") & """,")
                        ElseIf field.FieldType.IsValueType Then
                            writer.Write("""" & CDbl(field.GetValue(data)).ToString(FORMAT) & """,")
                        End If
                    End If
                End If
            Next
        End If
        writer.WriteLine()
    End Sub

    'データオブジェクトのフィールドにCSVデータを読み込む
    Public Shared Sub ReadCSV(filepath As String, data As Object, Optional names As String() = Nothing)
        ' A missing file is ignored without a message, and data is left unchanged.
        If Not IO.File.Exists(filepath) Then
            Exit Sub
        End If
        If data Is Nothing Then
            MessageBox.Show("配列が空、または要素がインスタンス化されていません。")
            Exit Sub
        End If

        Dim parser As Microsoft.VisualBasic.FileIO.TextFieldParser = Nothing

        Try
            parser = New Microsoft.VisualBasic.FileIO.TextFieldParser(filepath, SHIFT_JIS)
            parser.TextFieldType = FileIO.FieldType.Delimited
            parser.SetDelimiters({","})

            'フィールドを取得する
            Dim dt As Type = data.GetType
            ' Fields are matched by the exact header name, so headers written from an array, such
            ' as a(0), match nothing in this overload.
            Dim fields() As Reflection.FieldInfo = dt.GetFields
            Dim headers() As String = parser.ReadFields()
            Dim fieldIndicesInDataArray(headers.GetUpperBound(0)) As Integer 'headersをインデックスとしたときのdataのフィールドインデックスの配列
            For i As Integer = 0 To headers.GetUpperBound(0)
                fieldIndicesInDataArray(i) = -1
            Next
            ' Starts at 1 because column 0 holds the time, which is never read back.
            For i As Integer = 1 To headers.GetUpperBound(0)
                For j As Integer = 0 To fields.GetUpperBound(0)
                    If headers(i) = fields(j).Name Then
                        fieldIndicesInDataArray(i) = j
                        Exit For
                    End If
                Next
            Next

            ' Every row is applied to the same object. After the loop it holds the last row's
            ' values; a field whose cell is empty in that row keeps its value from an earlier row.
            While Not parser.EndOfData
                Dim values As String() = parser.ReadFields()
                For i As Integer = 1 To values.GetUpperBound(0)
                    If fieldIndicesInDataArray(i) < 0 OrElse values(i) = String.Empty Then
                        Continue For
                    End If
                    Dim field As Reflection.FieldInfo = fields(fieldIndicesInDataArray(i))
                    If names Is Nothing OrElse names.Contains(field.Name) Then
                        SetValue(field, values(i), data)
                    End If
                Next
            End While

        Catch ex As Exception
            MessageBox.Show("ファイルの読み込みに失敗しました。" & Environment.NewLine & ex.Message)
        Finally
            If parser IsNot Nothing Then
                parser.Close()
            End If
        End Try

    End Sub

    'データオブジェクト配列のフィールドにCSVデータを読み込む
    Public Shared Sub ReadCSV(filepath As String, dataArray() As Object, Optional names As String() = Nothing)

        If Not IO.File.Exists(filepath) Then
            Exit Sub
        End If
        If dataArray.Length = 0 OrElse dataArray(0) Is Nothing Then
            MessageBox.Show("配列が空、または要素がインスタンス化されていません。")
            Exit Sub
        End If

        Dim parser As Microsoft.VisualBasic.FileIO.TextFieldParser = Nothing

        Try
            parser = New Microsoft.VisualBasic.FileIO.TextFieldParser(filepath, SHIFT_JIS)
            parser.TextFieldType = FileIO.FieldType.Delimited
            parser.SetDelimiters({","})

            'フィールドを取得する
            Dim dt As Type = dataArray.GetType.GetElementType
            Dim fields() As Reflection.FieldInfo = dt.GetFields
            Dim headers() As String = parser.ReadFields()
            ' Counts the columns per element. With headers time, a(0), b(0), a(1), b(1):
            ' headers(1) is a(0), trimming "(0)" gives a, a(1) sits at index 3, so the count is 2.
            Dim iFieldsInArray = Array.IndexOf(headers, headers(1).Substring(0, headers(1).Length - 3) & "(1)") - 1
            ' With no (1) column there is a single element, and every column after time belongs to
            ' element 0.
            If iFieldsInArray < 0 Then
                iFieldsInArray = headers.Length - 1
            End If
            Dim fieldIndicesInDataArray(headers.GetUpperBound(0)) As Integer 'headersをインデックスとしたときのdataArray(0)のフィールドインデックスの配列
            For i As Integer = 0 To iFieldsInArray
                fieldIndicesInDataArray(i) = -1
            Next
            ' Only the element-0 block is matched by name; headers that match no field stay at -1.
            For iHeader As Integer = 1 To iFieldsInArray
                For iField = 0 To fields.GetUpperBound(0)
                    If headers(iHeader) = fields(iField).Name & "(0)" Then
                        fieldIndicesInDataArray(iHeader) = iField
                        Exit For
                    End If
                Next
            Next
            ' Each later column reuses the mapping one block earlier: with a count of 2, column 3
            ' takes column 1's field and column 4 takes column 2's.
            For i = iFieldsInArray + 1 To headers.GetUpperBound(0)
                fieldIndicesInDataArray(i) = fieldIndicesInDataArray(i - iFieldsInArray)
            Next

            While Not parser.EndOfData
                Dim values As String() = parser.ReadFields()
                For i As Integer = 1 To values.GetUpperBound(0)
                    If fieldIndicesInDataArray(i) < 0 OrElse values(i) = String.Empty Then
                        Continue For
                    End If
                    Dim field As Reflection.FieldInfo = fields(fieldIndicesInDataArray(i))
                    If names Is Nothing OrElse names.Contains(field.Name) Then
                        ' Column i goes to element (i-1)\count. With a count of 2, columns 1 and 2
                        ' fill element 0, and columns 3 and 4 fill element 1.
                        SetValue(field, values(i), dataArray((i - 1) \ iFieldsInArray))
                    End If
                Next
            End While

        Catch ex As Exception
            MessageBox.Show("ファイルの読み込みに失敗しました。" & Environment.NewLine & ex.Message)
        Finally
            If parser IsNot Nothing Then
                parser.Close()
            End If
        End Try

    End Sub

    '変数にデータを書き込む
    Private Shared Sub SetValue(field As Reflection.FieldInfo, valueString As String, obj As Object)
        ' Parses the cell text by the field's type. Integer, Decimal and Long accept exponent form
        ' through NumberStyles.Float, which matches the E15 output.
        If field.FieldType Is GetType(Double) Then
            Dim value As Double = Double.Parse(valueString)
            field.SetValue(obj, value)
        ElseIf field.FieldType Is GetType(Integer) Then
            Dim value As Integer = Integer.Parse(valueString, Globalization.NumberStyles.Float)
            field.SetValue(obj, value)
        ElseIf field.FieldType Is GetType(Decimal) Then
            Dim value As Decimal = Decimal.Parse(valueString, Globalization.NumberStyles.Float)
            field.SetValue(obj, value)
        ElseIf field.FieldType Is GetType(Long) Then
            Dim value As Long = Long.Parse(valueString, Globalization.NumberStyles.Float)
            field.SetValue(obj, value)
        ElseIf field.FieldType Is GetType(Boolean) Then
            Dim value As Boolean = Boolean.Parse(valueString)
            field.SetValue(obj, value)
        ElseIf field.FieldType Is GetType(String) Then
            field.SetValue(obj, valueString)
        Else
            ' Date, Char and other types end the read here. The exception reaches the calling
            ' ReadCSV's Catch, which shows it and reads no further cells.
            Throw New IO.IOException("変換対象外の型が含まれています。")
        End If
    End Sub

End Class
