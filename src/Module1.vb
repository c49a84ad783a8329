' Shared helpers for file paths under the executable's folder, CSV field quoting and VB-style Left
' and Right substrings. It also derives a machine-specific code. GetResistBaseCode reads the OS
' environment variable and processor properties from WMI and reduces them to a digit string.
' GetResistCode scrambles that string, and IsResistCodeOk compares the result with a supplied
' code.
Option Explicit On
Imports System.IO
Imports System.Reflection
Module Module1


    Function IsDebug() As Boolean
        Return False
    End Function

    Function GetFileName(S As String) As String
        Return Path.GetFileName(S)
    End Function
    Function GetAppPath() As String
        '実行ファイルのパスを返す
        Return Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location)
    End Function

    Function AppPath_Add(ByVal S As String) As String
        'アプリケーション、すなわち、実行フォルダ上にある場所を返す
        Return GetAppPath() & "\" & S
    End Function
    Function AppDataPath_Add(ByVal S As String) As String
        'アプリケーションの.EXEファイルがあるフォルダのDataフォルダ内の場所を返す
        Return GetAppPath() & "\Data\" & S
    End Function


    ''' <summary>
    ''' S as one CSV field: in double quotes, with inner quotes doubled, when it holds a comma,
    ''' quote or line break, and as it is otherwise. TextFieldParser reads both back to S.
    ''' </summary>
    Function CsvField(ByVal S As String) As String
        If S.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) < 0 Then Return S
        Return """" & S.Replace("""", """""") & """"
    End Function

    Function IsFileExsist(ByVal FileName As String) As Boolean
        If System.IO.File.Exists(FileName) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' An array that is Nothing or empty makes the Val(0) read raise an error, and so does an
    ''' element 0 that cannot convert to Single; either case jumps to L0 and returns False.
    ''' </summary>
    Function IsArrayNull(Val() As Object) As Boolean
        ' 配列に値が入っている場合、TrueとなるFunction
        On Error GoTo L0
        Dim DD As Single
        DD = Val(0)

        Return True
L0:
        Return False
    End Function

    ''' <summary>
    ''' A length beyond the string returns the whole string; these mirror Left and Right, which
    ''' VBRight(VBLeft(S, i), 1) uses to take the i-th character.
    ''' </summary>
    Function VBLeft(ByVal stTarget As String, ByVal iLength As Integer) As String
        VBLeft = ""

        If iLength <= stTarget.Length Then
            VBLeft = stTarget.Substring(0, iLength)
        Else
            VBLeft = stTarget
        End If

        Return VBLeft
    End Function

    Function VBRight(ByVal stTarget As String, ByVal iLength As Integer) As String
        ' iLengthの長さ分だけ、stTargetの右側から文字列を切り出す
        VBRight = ""

        If iLength <= stTarget.Length Then
            VBRight = stTarget.Substring(stTarget.Length - iLength)
        Else
            VBRight = stTarget
        End If

        Return VBRight
    End Function
    Function GetResistBaseCode() As String
        'OSとプロセッサの情報を取得
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim mos As New System.Management.ManagementObjectSearcher( _
          "SELECT * FROM Win32_Processor")

        Dim str As String
        str = ""

        str = str & Environment.GetEnvironmentVariable("OS")

        Dim mo As System.Management.ManagementObject
        For Each mo In mos.Get()
            str = str & mo("CreationClassName")
            str = str & mo("MaxClockSpeed")
            str = str & mo("Caption")
        Next

        Dim StrBefore As String = ""
        Dim i As Long

        ' Each character code is halved and rounded by CLng, then appended as decimal digits; for
        ' example, 65 becomes 32.5, which rounds to 32.
        For i = 1 To str.Length
            StrBefore = StrBefore & CLng(AscW(VBRight(VBLeft(str, i), 1)) / 2)
        Next

        Dim Strafter As String = ""
        ' Keeps every second digit of that string, so "32" yields "2".
        For i = 1 To StrBefore.Length / 2
            Strafter = Strafter & VBRight(VBLeft(StrBefore, i * 2), 1)

        Next


        ' Restores the cursor that was set to waiting before the WMI query.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default


        Return Strafter

    End Function

    Function GetResistCode(BaseStr As String) As String

        Dim StrAfter As String
        Dim Ichi As Long
        Dim Val As Long
        Dim i As Long

        StrAfter = ""
        Dim Str As String = ""
        Ichi = 1
        ' Adds a repeating offset of 1, 2, 3, 4 to each digit; a sum above 10 keeps only its last
        ' digit (9+3=12 gives "2"), while exactly 10 stays as "10".
        For i = 1 To BaseStr.Length
            If Ichi = 5 Then
                Ichi = 1
            End If
            Val = CLng(VBRight(VBLeft(BaseStr, i), 1)) + Ichi
            If Val > 10 Then
                Val = CLng(VBRight(CStr(Val), 1))
            End If
            StrAfter &= CStr(Val)

            Ichi += 1

        Next
        Return StrAfter
    End Function

    Function IsResistCodeOk(ResistCode As String) As Boolean
        If GetResistCode(GetResistBaseCode()) = ResistCode Then
            Return True
        Else
            Return False
        End If
    End Function
End Module
