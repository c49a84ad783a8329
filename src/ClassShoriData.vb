''' <summary>
''' Keeps a list of text records, each with up to five choices that jump to other records by ID, and
''' moves the list to and from a comma-separated file. lShoriData is one record: text, choices and
''' jump targets, background and music files with text-before flags, a data-file panel position,
''' state and name, a next-record ID, five character images with positions, a wave file and 41 spare
''' strings; it writes itself as one CSV line and reads itself back. AllShoriData's constructor
''' loads every row of a file into the ShoriData array, GetIDtoRecord maps an ID to an array index,
''' Record_Add appends a record with a fresh ID and SaveToFile writes the array back. Records refer
''' to each other only through ID values, never through array positions.
''' </summary>
Public Class ClassShoriData
    ''' <summary>
    ''' One record; the field order here is the CSV column order that OutpuDataToCsvLine and
    ''' InputDataFromCsvLine both rely on.
    ''' </summary>
    Public Class lShoriData
        ''' <summary>レコードのユニークID</summary>
        Private lID As Long
        ''' <summary>処理メインの文字列</summary>
        Private lMainText As String
        ''' <summary>選択肢の数する設定</summary>
        Private lSentakushinoKazu As Long
        ''' <summary>選択肢の文字列</summary>
        Private lSentakushi() As String
        ''' <summary>選択肢処理ナンバー飛ばし</summary>
        Private lSentakuGotoSyoriNo() As Long
        ''' <summary>背景ファイル</summary>
        Private lHaikeiFile As String
        ''' <summary>音楽ファイル</summary>
        Private lMusicFile As String
        ''' <summary>背景よりテキストが先に表示されるか？</summary>
        Private lIsHikeiTextBefore As Boolean
        ''' <summary>音楽よりテキストが先に表示されるか？</summary>
        Private lIsMusicTextBefore As Boolean

        ''' <summary>
        ''' Panel top position, stored in column 17.
        ''' </summary>
        Private lDataFileTop As Long
        ''' <summary>
        ''' Panel left position, stored in column 18.
        ''' </summary>
        Private lDataFileLeft As Long
        ''' <summary>データファイル入出力欄を開く状態か？</summary>
        Private lDataFileOpen As Boolean
        ''' <summary>ファイル名</summary>
        Private lDataFileName As String

        ''' <summary>次のレコードへのID</summary>
        Private lNextTextId As Long

        ''' <summary>
        ''' These three arrays are parallel: index i holds image i and its top and left positions,
        ''' so they must stay the same length.
        ''' </summary>
        Private lCaraGazou() As String
        Private lCaraGazouTop() As Long
        Private lCaraGazouLeft() As Long
        Private lCaraWaveFile As String

        ''' <summary>
        ''' Spare strings, stored in columns 38 to 78.
        ''' </summary>
        Private lYobiStr() As String

        ''' <summary>
        ''' A blank record: arrays sized for what OutpuDataToCsvLine writes, strings empty.
        ''' </summary>
        Public Sub New()
            ' ReDim takes an upper bound, so (4) gives five slots (0 to 4) and (40) gives 41
            ' slots, matching the reader and writer loops.
            ReDim lSentakushi(4), lSentakuGotoSyoriNo(4), lCaraGazou(4), lCaraGazouTop(4), lCaraGazouLeft(4), lYobiStr(40)
            lMainText = "" : lHaikeiFile = "" : lMusicFile = "" : lDataFileName = "" : lCaraWaveFile = ""
            For i As Long = 0 To 4
                lSentakushi(i) = "" : lCaraGazou(i) = ""
            Next
            For i As Long = 0 To 40
                lYobiStr(i) = ""
            Next
        End Sub
        ''' <summary>
        ''' Reads one row in the order OutpuDataToCsvLine writes it. Returns False when the row has
        ''' too few fields or a number or True/False field does not convert.
        ''' </summary>
        Public Function InputDataFromCsvLine(ByVal F() As String) As Boolean
            ' A failed CLng or CBool jumps to ErrSyori, and the function returns False; fields
            ' already set in this call keep their new values, so the record may be partly
            ' overwritten.
            On Error GoTo ErrSyori
            ' Columns run from 0 to 78, so 79 fields are needed; the empty field after the
            ' trailing comma is accepted and ignored.
            If F.Length < 79 Then Return False
            lID = CLng(F(0))
            lMainText = F(1)
            lSentakushinoKazu = CLng(F(2))
            ' Choice i is in column 3+i and its jump target in column 8+i; for example, choice 2
            ' is in column 5 and its target is in column 10.
            For i As Long = 0 To 4
                lSentakushi(i) = F(3 + i)
                lSentakuGotoSyoriNo(i) = CLng(F(8 + i))
            Next
            lHaikeiFile = F(13)
            lMusicFile = F(14)
            ' CBool reads back the "True"/"False" text that the writer produces, and it also
            ' accepts numbers, where any nonzero value gives True.
            lIsHikeiTextBefore = CBool(F(15))
            lIsMusicTextBefore = CBool(F(16))
            lDataFileTop = CLng(F(17))
            lDataFileLeft = CLng(F(18))
            lDataFileOpen = CBool(F(19))
            lDataFileName = F(20)
            lNextTextId = CLng(F(21))
            ' Image i is in column 22+i, its top in 27+i and its left in 32+i; for example, image
            ' 4 uses columns 26, 31 and 36.
            For i As Long = 0 To 4
                lCaraGazou(i) = F(22 + i)
                lCaraGazouTop(i) = CLng(F(27 + i))
                lCaraGazouLeft(i) = CLng(F(32 + i))
            Next
            lCaraWaveFile = F(37)
            ' Spare string i is in column 38+i, so the last one is in column 78, which the length
            ' check guarantees.
            For i As Long = 0 To 40
                lYobiStr(i) = F(38 + i)
            Next
            Return True
ErrSyori:
            Return False
        End Function
        ''' <summary>
        ''' As the Default property, record(i) reads or writes image i; i must be 0 to 4, or the
        ''' array access throws.
        ''' </summary>
        Default Public Property CaraGazou(ByVal ID As Long) As String
            Get
                Return lCaraGazou(ID)
            End Get
            Set(ByVal value As String)
                lCaraGazou(ID) = value
            End Set
        End Property
        Public Property CaraGazouTop(ByVal ID As Long) As Long
            Get
                Return lCaraGazouTop(ID)
            End Get
            Set(ByVal value As Long)
                lCaraGazouTop(ID) = value
            End Set
        End Property
        Public Property CaraGazouLeft(ByVal ID As Long) As Long
            Get
                Return lCaraGazouLeft(ID)
            End Get
            Set(ByVal value As Long)
                lCaraGazouLeft(ID) = value
            End Set
        End Property

        Public Property CaraWaveFile() As String
            Get
                Return lCaraWaveFile
            End Get
            Set(ByVal value As String)
                lCaraWaveFile = value
            End Set
        End Property

        Public Property DataFileName() As String
            Get
                Return lDataFileName
            End Get
            Set(ByVal value As String)
                lDataFileName = value
            End Set
        End Property


        Public Property DataFileOpen() As Boolean
            Get
                Return lDataFileOpen
            End Get
            Set(ByVal value As Boolean)
                lDataFileOpen = value
            End Set
        End Property

        Public Property DataFileTop() As Long
            Get
                Return lDataFileTop
            End Get
            Set(ByVal value As Long)
                lDataFileTop = value
            End Set
        End Property
        Public Property NextTextID() As Long
            Get
                Return lNextTextId
            End Get
            Set(ByVal value As Long)
                lNextTextId = value
            End Set
        End Property

        Public Property DataFileLeft() As Long
            Get
                Return lDataFileLeft
            End Get
            Set(ByVal value As Long)
                lDataFileLeft = value
            End Set
        End Property
        ''' <summary>レコードユニークID</summary>
        Public Property ID() As Long
            Get
                Return lID
            End Get
            Set(ByVal value As Long)
                lID = value
            End Set
        End Property
        ''' <summary>メイン文字列</summary>
        Public Property Maintext() As String
            Get
                Return lMainText
            End Get
            Set(ByVal value As String)
                lMainText = value
            End Set
        End Property
        Public Property SentakushinoKazu() As Long
            Get
                Return lSentakushinoKazu
            End Get
            Set(ByVal value As Long)
                lSentakushinoKazu = value
            End Set
        End Property
        ''' <summary>
        ''' Any of the five slots can be read or written whatever SentakushinoKazu holds, because
        ''' nothing ties the count to the array.
        ''' </summary>
        Public Property Sentakushi(ByVal ID As Long) As String
            Get
                Return lSentakushi(ID)
            End Get
            Set(ByVal value As String)
                lSentakushi(ID) = value
            End Set
        End Property
        ''' <summary>
        ''' The target is a record ID, not an array index; GetIDtoRecord turns it into an index.
        ''' </summary>
        Public Property SentakuGotoSyoriNo(ByVal ID As Long) As Long
            Get
                Return lSentakuGotoSyoriNo(ID)
            End Get
            Set(ByVal value As Long)
                lSentakuGotoSyoriNo(ID) = value
            End Set
        End Property
        Public Property HaikeiFile() As String
            Get
                Return lHaikeiFile
            End Get
            Set(ByVal value As String)
                lHaikeiFile = value
            End Set
        End Property

        Public Property MusicFile() As String
            Get
                Return lMusicFile
            End Get
            Set(ByVal value As String)
                lMusicFile = value
            End Set
        End Property
        Public Property IsHikeiTextBefore() As Boolean
            Get
                Return lIsHikeiTextBefore
            End Get
            Set(ByVal value As Boolean)
                lIsHikeiTextBefore = value
            End Set
        End Property
        Public Property IsMusicTextBefore() As Boolean
            Get
                Return lIsMusicTextBefore
            End Get
            Set(ByVal value As Boolean)
                lIsMusicTextBefore = value
            End Set
        End Property

        ''' <summary>
        ''' The index must be 0 to 40.
        ''' </summary>
        Public Property YobiStr(ByVal ID As Long) As String
            Get
                Return lYobiStr(ID)
            End Get
            Set(ByVal value As String)
                lYobiStr(ID) = value
            End Set
        End Property
        ''' <summary>
        ''' Builds one line of 79 fields in this order: ID, text, choice count, 5 choices, 5 jump
        ''' targets, background, music, 2 text-before flags, top, left, open flag, file name, next
        ''' ID, 5 images, 5 tops, 5 lefts, wave file, 41 spare strings. Every field is followed by a
        ''' comma, so the parser sees a 80th empty field. A string holding a comma, quote or line
        ''' break is written in quotes (see CsvField), so it reads back whole.
        ''' </summary>
        Public Function OutpuDataToCsvLine() As String
            ' The function name serves as the accumulator, and each step adds one field and a
            ' comma.
            OutpuDataToCsvLine = ""
            OutpuDataToCsvLine = OutpuDataToCsvLine & ID & ","
            OutpuDataToCsvLine = OutpuDataToCsvLine & CsvField(lMainText) & ","
            OutpuDataToCsvLine = OutpuDataToCsvLine & lSentakushinoKazu & ","
            For i As Long = 0 To 4
                OutpuDataToCsvLine = OutpuDataToCsvLine & CsvField(lSentakushi(i)) & ","
            Next i
            For i As Long = 0 To 4
                OutpuDataToCsvLine = OutpuDataToCsvLine & lSentakuGotoSyoriNo(i) & ","
            Next
            OutpuDataToCsvLine = OutpuDataToCsvLine & CsvField(lHaikeiFile) & ","
            OutpuDataToCsvLine = OutpuDataToCsvLine & CsvField(lMusicFile) & ","
            ' The Booleans are concatenated as "True" or "False", which CBool in the reader
            ' accepts.
            OutpuDataToCsvLine = OutpuDataToCsvLine & lIsHikeiTextBefore & ","
            OutpuDataToCsvLine = OutpuDataToCsvLine & lIsMusicTextBefore & ","
            OutpuDataToCsvLine = OutpuDataToCsvLine & lDataFileTop & ","
            OutpuDataToCsvLine = OutpuDataToCsvLine & lDataFileLeft & ","
            OutpuDataToCsvLine = OutpuDataToCsvLine & DataFileOpen & ","
            OutpuDataToCsvLine = OutpuDataToCsvLine & CsvField(DataFileName) & ","
            OutpuDataToCsvLine = OutpuDataToCsvLine & NextTextID & ","
            OutpuDataToCsvLine = OutpuDataToCsvLine & CsvField(CaraGazou(0)) & ","
            OutpuDataToCsvLine = OutpuDataToCsvLine & CsvField(CaraGazou(1)) & ","
            OutpuDataToCsvLine = OutpuDataToCsvLine & CsvField(CaraGazou(2)) & ","
            OutpuDataToCsvLine = OutpuDataToCsvLine & CsvField(CaraGazou(3)) & ","
            OutpuDataToCsvLine = OutpuDataToCsvLine & CsvField(CaraGazou(4)) & ","
            OutpuDataToCsvLine = OutpuDataToCsvLine & CaraGazouTop(0) & ","
            OutpuDataToCsvLine = OutpuDataToCsvLine & CaraGazouTop(1) & ","
            OutpuDataToCsvLine = OutpuDataToCsvLine & CaraGazouTop(2) & ","
            OutpuDataToCsvLine = OutpuDataToCsvLine & CaraGazouTop(3) & ","
            OutpuDataToCsvLine = OutpuDataToCsvLine & CaraGazouTop(4) & ","
            OutpuDataToCsvLine = OutpuDataToCsvLine & CaraGazouLeft(0) & ","
            OutpuDataToCsvLine = OutpuDataToCsvLine & CaraGazouLeft(1) & ","
            OutpuDataToCsvLine = OutpuDataToCsvLine & CaraGazouLeft(2) & ","
            OutpuDataToCsvLine = OutpuDataToCsvLine & CaraGazouLeft(3) & ","
            OutpuDataToCsvLine = OutpuDataToCsvLine & CaraGazouLeft(4) & ","
            OutpuDataToCsvLine = OutpuDataToCsvLine & CsvField(CaraWaveFile) & ","
            ' The 41 spare strings close the line, so the last character is always a comma.
            For i As Long = 0 To 40
                OutpuDataToCsvLine = OutpuDataToCsvLine & CsvField(lYobiStr(i)) & ","
            Next i
        End Function

    End Class
    Public Class AllShoriData
        ''' <summary>
        ''' After the constructor this array holds at least one record, so Length - 1 is never
        ''' negative in the methods below.
        ''' </summary>
        Public ShoriData() As lShoriData
        ''' <summary>
        ''' This is a linear scan that returns the first index whose ID matches, so duplicate IDs
        ''' resolve to the earliest one; it returns -1 when nothing matches.
        ''' </summary>
        Public Function GetIDtoRecord(ByVal ID As Long) As Long
            For i As Long = 0 To ShoriData.Length - 1
                If ShoriData(i).ID = ID Then
                    Return i
                End If
            Next
            Return -1
        End Function
        Public Sub New(ByVal Filename As String)
            On Error GoTo ErrSyori
            Dim IsData As Boolean = False
            ' Code page 0 selects the platform default encoding, and SaveToFile writes with
            ' Encoding.Default, so files saved here read back the same way.
            Using MyReader1 As New Microsoft.VisualBasic.FileIO.TextFieldParser(Filename, System.Text.Encoding.GetEncoding(0))

                Dim currentRow As String()
                MyReader1.TextFieldType = FileIO.FieldType.Delimited
                MyReader1.SetDelimiters(",")
                While Not MyReader1.EndOfData
                    currentRow = MyReader1.ReadFields()
                    ' The first row creates the array and later rows extend it, which avoids
                    ' having to count the lines first.
                    If IsData = False Then
                        ReDim ShoriData(0)
                        ShoriData(0) = New lShoriData
                        IsData = True
                    Else
                        ' ReDim Preserve takes the new upper bound, and the current Length is one
                        ' past the old bound, so the array grows by one; for example, length 3
                        ' becomes length 4.
                        ReDim Preserve ShoriData(ShoriData.Length)
                        ShoriData(ShoriData.Length - 1) = New lShoriData
                    End If
                    ' A row that fails to parse throws away every record loaded so far and leaves
                    ' one default record; reading then continues, so later good rows are appended
                    ' after it.
                    If Not ShoriData(ShoriData.Length - 1).InputDataFromCsvLine(currentRow) Then
                        ReDim ShoriData(0)
                        ShoriData(0) = New lShoriData
                        InitialdataInput(ShoriData(0))
                    End If
                End While
                MyReader1.Dispose()

            End Using
            ' An empty file produces no rows, so a single default record is created to keep the
            ' array non-empty.
            If IsData = False Then
                ReDim ShoriData(0)
                ShoriData(0) = New lShoriData
                InitialdataInput(ShoriData(0))
            End If
            Exit Sub
' Any error while opening or reading, such as a missing file, leaves a single new record with ID
' 0, empty text and no choices.
ErrSyori:
			ReDim ShoriData(0)
			ShoriData(0) = New lShoriData
		End Sub
        ''' <summary>
        ''' Its values equal what New already leaves, so the failure paths and the empty-file path
        ''' end with the same record.
        ''' </summary>
        Private Sub InitialdataInput(ByRef S As lShoriData)
            '入力が失敗したときの初期データを入れる
            S.ID = 0
            S.Maintext = ""
            S.SentakushinoKazu = 0
        End Sub
        ''' <summary>
        ''' 重複しないIDを取得するサブルーチン
        ''' </summary>
        ''' <returns>新しいID</returns>
        Private Function GetNewID() As Long
            ' Returns the largest ID plus one; for example, IDs 3, 7 and 5 give 8, and when every
            ' ID is 0 or negative the result is 1.
            On Error GoTo ErrSyori
            GetNewID = 0
            For i As Long = 0 To ShoriData.Length - 1
                If GetNewID < ShoriData(i).ID Then
                    GetNewID = ShoriData(i).ID
                End If
            Next
            Return GetNewID + 1
ErrSyori:
            Return 0
        End Function
        Public Sub SaveToFile(ByVal FileName As String)
            Dim sb As New System.Text.StringBuilder()
            ' False means an existing file is overwritten, not appended to.
            Using sw As New System.IO.StreamWriter(FileName, False, System.Text.Encoding.Default)
                For i As Long = 0 To ShoriData.Length - 1
                    sb.Clear()
                    sb.Append(ShoriData(i).OutpuDataToCsvLine)
                    ' A CRLF goes between records but not after the last one, so reading the file
                    ' back produces no extra row.
                    If i <> ShoriData.Length - 1 Then
                        sb.Append(vbCrLf)
                    End If
                    sw.Write(sb.ToString)
                Next i
            End Using
        End Sub
        ''' <summary>
        ''' The array grows by one in the same way as in the constructor, and the new blank record
        ''' is returned so the caller can fill it.
        ''' </summary>
        Public Function Record_Add() As lShoriData
            ReDim Preserve ShoriData(ShoriData.Length)
            ShoriData(ShoriData.Length - 1) = New lShoriData
            ShoriData(ShoriData.Length - 1).ID = GetNewID()
            ' The record points to ID + 1, which is the ID the next Record_Add will hand out if no
            ' record with a larger ID is added in between.
            ShoriData(ShoriData.Length - 1).NextTextID = ShoriData(ShoriData.Length - 1).ID + 1
            Return ShoriData(ShoriData.Length - 1)
        End Function

    End Class
End Class
