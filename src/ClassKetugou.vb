''' <summary>
''' Packs every file under a folder, subfolders included, into one archive file, and later copies
''' single files back out of it by name. FileKetugou writes a header (an Int64 count, then one
''' record per file holding name length, name and size) followed by the raw contents back to back.
''' GetHeader parses that header into MyHeader and FileNum and returns where the contents begin;
''' FileGetfromKetugou then adds up the sizes of the files before the wanted one to find it.
''' GetFileName turns a short name into a usable path by checking the Data folder, a cache of
''' earlier extractions, and finally the "dat" archive.
''' </summary>
Public Class ClassKetugou

    ''' <summary>
    ''' Three parallel arrays sharing one index per archived file. FileNameSize is filled only when
    ''' a header is read back, not when an archive is written.
    ''' </summary>
    <Serializable()> Structure HeaderData
        Dim FileNameSize() As Long
        Dim FileName() As String
        Dim FileSize() As Long
    End Structure

    Private MyFileName() As String
    Private ReadOnly Property FileName(ByVal Index As Long) As String
        Get
            Return MyFileName(Index)
        End Get
    End Property
    ''' <summary>
    ''' Entry count of the header last written or read. GetHeader uses it to size its arrays, and it
    ''' bounds the lookup loop in FileGetfromKetugou.
    ''' </summary>
    Public FileNum As Long
    Private MyHeader As HeaderData
    Public ReadOnly Property Header() As HeaderData
        Get
            Return MyHeader
        End Get
    End Property

    Public Function FileKetugou(ByVal FromFolderName As String, _
                                ByRef ToFileName As String) As Boolean

        'FromFolderNameの中にあるすべてのファイルをToFileNameにまとめなさい
        Dim F() As String = IO.Directory.GetFiles(FromFolderName, "*", IO.SearchOption.AllDirectories)
        Dim i As Long
        Dim f2 As IO.FileInfo
        Dim fs As IO.FileStream
        Dim bin() As Byte
        Dim bw As IO.BinaryWriter
        Dim nlength As Long
        Dim fp As Long
        ' The header arrays are sized and filled before any output is opened. The sizes captured
        ' here are the ones later written to the header.
        ReDim MyHeader.FileName(F.Length - 1), _
              MyHeader.FileSize(F.Length - 1), _
              MyHeader.FileNameSize(F.Length - 1)
        For i = 0 To F.Length - 1
            MyHeader.FileName(i) = F(i)
            f2 = New IO.FileInfo(F(i))
            MyHeader.FileSize(i) = f2.Length

        Next
        fs = New IO.FileStream(ToFileName, IO.FileMode.Create, IO.FileAccess.Write)

        bw = New IO.BinaryWriter(fs)
        ' The count goes first as an 8-byte Int64, which GetHeader reads back through
        ' BitConverter.ToInt64.
        bw.Write(CLng(F.Length))
        FileNum = F.Length


        For i = 0 To F.Length - 1
            'ヘッダー情報の書き込み
            fp = fs.Position
            bw.Write(IO.Path.GetFileName(MyHeader.FileName(i)))
            nlength = fs.Position
            fs.Position = fp
            ' The name is written once only to measure it, then this Int64 overwrites it from fp.
            ' For "a.txt" the first write takes 1 prefix byte plus 5 bytes, so 6 − 1 = 5 is
            ' stored. GetHeader skips exactly one byte after this value.
            bw.Write(nlength - fp - 1)
            ' Each record ends up as 8 bytes of name length, 1 prefix byte, the name bytes, and 8
            ' bytes of size; for "a.txt" that is 22 bytes. Only the bare file name is stored, so
            ' folder paths are lost.
            bw.Write(IO.Path.GetFileName(MyHeader.FileName(i)))
            bw.Write(MyHeader.FileSize(i))
        Next
        bw.Close()
        fs.Close()
        ' Contents are appended in the same order as the header records, with nothing between
        ' them. Readers find a file's offset purely by summing the sizes before it.
        For i = 0 To F.Length - 1
            'i番目のファイルを保存する
            fs = New IO.FileStream(F(i), IO.FileMode.Open, IO.FileAccess.Read)
            ReDim bin(fs.Length - 1)
            fs.Read(bin, 0, bin.Length)
            fs.Close()
            fs = New IO.FileStream(ToFileName, IO.FileMode.Append, IO.FileAccess.Write)
            fs.Write(bin, 0, bin.Length)
            fs.Close()
        Next i
        Return True

    End Function
    ''' <summary>
    ''' Returns the stream position after the last record, which is the offset of the first file's
    ''' contents. It also replaces FileNum and all of MyHeader.
    ''' </summary>
    Private Function GetHeader(ByVal DataFileName As String) As Long
        Dim bin() As Byte = Nothing
        Dim fs As New IO.FileStream(DataFileName, IO.FileMode.Open, IO.FileAccess.Read)
        Dim br As New IO.BinaryReader(fs)
        ' Len of a Long variable is 8, so this reads the 8-byte count.
        ReDim bin(Len(FileNum) - 1) '先頭の64BIT（LONG)はFileNumなので、 バイナリデータをロング型に変換
        br.Read(bin, 0, bin.Length)
        FileNum = BitConverter.ToInt64(bin, 0)
        ReDim MyHeader.FileName(FileNum - 1), MyHeader.FileSize(FileNum - 1)
        ReDim MyHeader.FileNameSize(FileNum - 1)
        For Count As Long = 0 To FileNum - 1
            ReDim bin(Len(CType(0, Long)) - 1)
            br.Read(bin, 0, bin.Length)
            MyHeader.FileNameSize(Count) = BitConverter.ToInt64(bin, 0)
            ' Skips the one length-prefix byte written before the name in FileKetugou.
            fs.Position += 1  'ファイル名サイズ情報の次の一バイト飛ばす

            ReDim bin(MyHeader.FileNameSize(Count) - 1)
            br.Read(bin, 0, bin.Length)
            MyHeader.FileName(Count) = System.Text.Encoding.UTF8.GetString(bin)

            ReDim bin(Len(CType(0, Long)) - 1)
            br.Read(bin, 0, bin.Length)
            MyHeader.FileSize(Count) = BitConverter.ToInt64(bin, 0)
        Next
        GetHeader = fs.Position
        br.Close()
        fs.Close()
        br.Dispose()
        fs.Dispose()
    End Function
    ''' <summary>
    ''' Returns False when the name is missing or when any step raises an error. The name match
    ''' ignores case, and the first matching record wins if two subfolders held the same file name.
    ''' </summary>
    Public Function FileGetfromKetugou(ByVal DataFileName As String, _
                                       ByVal GetFileName As String, _
                                       ByVal ToFileName As String) As Boolean
        On Error GoTo L0
        Dim hlen As Long
        Dim bin() As Byte
        Dim fs As IO.FileStream
        Dim count As Long
        Dim flg As Boolean = False
        Dim fp As Long
        hlen = GetHeader(DataFileName)

        fp = 0
        For count = 0 To FileNum - 1
            If GetFileName.ToLower = MyHeader.FileName(count).ToLower Then flg = True : Exit For
            ' fp sums the sizes of earlier entries; with sizes 100 then 50, the second file starts
            ' at hlen + 100.
            fp += MyHeader.FileSize(count)
        Next
        If flg = False Then Return False
        fs = New IO.FileStream(DataFileName, IO.FileMode.Open, IO.FileAccess.Read)
        ' A zero-size entry makes an empty array, so an empty output file is created.
        ReDim bin(MyHeader.FileSize(count) - 1)
        fs.Position = fp + hlen
        fs.Read(bin, 0, bin.Length)
        fs.Close()
        fs.Dispose()
        fs = New IO.FileStream(ToFileName, IO.FileMode.Create, IO.FileAccess.Write)
        fs.Write(bin, 0, bin.Length)
        fs.Close()
        fs.Dispose()
        Return True
        Exit Function
L0:
        Return False
    End Function
    ''' <summary>
    ''' Returns a full path, or "" when nothing is found. It returns Nothing if an error other than
    ''' number 57 occurs while making the temp file.
    ''' </summary>
    Public Function GetFileName(ByVal HoshiiFileShortName As String, _
                                Optional ByVal TenkaiYuusen As Boolean = True) As String

        '指定されたファイルを「セットアップフォルダに見つければ展開せずにそこから」、
        '「本体フォルダに見つければその位置を」返す。
        'なければ外の連結ファイルから取り出して、
        'オプション指定でどこに展開するか優先順位を決められる
        'でもtempにまずは解凍する
        Dim ret As String = ""
        Dim HoshiiLongFileName As String

        ' With TenkaiYuusen False, an existing Data-folder copy beats both the cache and the
        ' archive; with True, the Data folder is only the last resort.
        If TenkaiYuusen = False Then  '本体に展開ファイルがあっても優先ならそこを選択
            HoshiiLongFileName = Application.StartupPath & "\Data\" & HoshiiFileShortName
            If IsFileExsist(HoshiiLongFileName) Then Return HoshiiLongFileName
        End If
        ' Files already extracted by this object are reused, so the archive is opened at most once
        ' per short name.
        If SerchFromTempFile(HoshiiFileShortName, ret) Then Return ret

        ' Once mTempFiluError is set, later calls skip the system temp file and go straight to the
        ' application's own temp folder.
        If mTempFiluError = False Then
            On Error GoTo L1
            ret = IO.Path.GetTempFileName
            On Error GoTo 0
        Else
            ret = GetTempFileName2()
        End If
L0:
        ' A successful extraction is recorded so that SerchFromTempFile and
        ' CopyTempFileToDataFoler can find it later.
        If FileGetfromKetugou(Application.StartupPath & "\dat", HoshiiFileShortName, ret) Then TFileMemory(ret, HoshiiFileShortName) : Return ret
        ' dat does not hold it, so the temp file made for it goes.
        If IsFileExsist(ret) Then IO.File.Delete(ret)
        If TenkaiYuusen Then
            HoshiiLongFileName = Application.StartupPath & "\Data\" & HoshiiFileShortName
            If IsFileExsist(HoshiiLongFileName) Then Return HoshiiLongFileName
        End If

        Return ""
        Exit Function
L1:
        ' Error 57 sets the flag, switches to the application temp folder, and retries the
        ' extraction at L0.
        If Err.Number = 57 Then
            mTempFiluError = True
            ret = GetTempFileName2()
            MsgBox("一時ファイルの展開に失敗しました", , "ファイル展開ツール")
            GoTo L0
        Else
            Exit Function
        End If


    End Function
    ''' <summary>
    ''' Creates a hidden "temp" folder if needed and returns the first unused numeric name, such as
    ''' "temp\0". It returns "" if all numbers up to 1000000 are taken.
    ''' </summary>
    Private Function GetTempFileName2() As String
        Dim it As Long
        Dim ret As String = ""


        If IO.Directory.Exists(GetAppPath() & "\temp") = False Then
            IO.Directory.CreateDirectory(GetAppPath() & "\temp")
            Dim atrbute As IO.FileAttributes = IO.File.GetAttributes(GetAppPath() & "\temp")
            ' 隠しファイル属性を追加する
            IO.File.SetAttributes(GetAppPath() & "\temp", atrbute Or IO.FileAttributes.Hidden)


        End If

        For it = 0 To 1000000
            If IsFileExsist(GetAppPath() & "\temp\" & it) = False Then
                ret = GetAppPath() & "\temp\" & it

                Exit For
            End If
        Next
        Return ret
    End Function
    ''' <summary>
    ''' TFileName and TFileShortFileName are parallel arrays, always grown together by TFileMemory.
    ''' Index i pairs an extracted temp path with its short name.
    ''' </summary>
    Public TFileName() As String
    Private TFileShortFileName() As String
    ''' <summary>
    ''' Matches ignore case, and the first entry found wins.
    ''' </summary>
    Private Function SerchFromTempFile(ByVal HosiiShortFile As String, ByRef ret As String) As Boolean
        Dim count As Long = 0
        If TFileName Is Nothing Then Return False
        For count = 0 To TFileShortFileName.Length - 1
            If TFileShortFileName(count).ToLower = HosiiShortFile.ToLower Then
                ret = TFileName(count)
                Return True
            End If
        Next
        Return False


    End Function
    Private Sub TFileMemory(ByVal fname As String, ByVal fShortfilename As String)

        If TFileName Is Nothing Then
            ReDim TFileName(0)
            ReDim TFileShortFileName(0)

        Else
            ' Preserve grows both arrays by one slot. The new pair is then written into the last
            ' index.
            ReDim Preserve TFileName(TFileName.Length), _
            TFileShortFileName(TFileShortFileName.Length)


        End If
        TFileName(TFileName.Length - 1) = fname
        TFileShortFileName(TFileShortFileName.Length - 1) = fShortfilename
    End Sub

    ''' <summary>
    ''' Loads the header of "dat" only when it exists; otherwise FileNum stays 0 and Header stays
    ''' empty.
    ''' </summary>
    Public Sub New()
        If IsFileExsist(Application.StartupPath & "\dat") Then
            GetHeader(Application.StartupPath & "\dat")
        End If
    End Sub
    Private mTempFiluError As Boolean
    ''' <summary>
    ''' Copies a file extracted earlier over the Data-folder copy, but only if that copy already
    ''' exists. Names never extracted by this object are ignored.
    ''' </summary>
    Public Sub CopyTempFileToDataFoler(ByVal TargetOriginalFileNameShort As String)
        Dim Store As String = ""

        If SerchFromTempFile(TargetOriginalFileNameShort, Store) Then
            Dim DataFolderFileName As String = Application.StartupPath & "\Data\" & TargetOriginalFileNameShort

            If IsFileExsist(DataFolderFileName) Then 'データフォルダにファイルがある
                IO.File.Copy(Store, DataFolderFileName, True)
            Else
                MsgBox("エラー")
            End If

        End If
    End Sub
End Class
