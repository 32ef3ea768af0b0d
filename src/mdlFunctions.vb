' Shared helpers for the app: coredll declarations for launching a process and for registry and
' locale access, string checks on numbers, quadratic and 2D rotation math on SpacePoint, and the
' owner-based registration code. On the registration path, GetRegKey reads the device owner string
' for GetUserID, and GetUserNameShort and GetUserValue turn it into a display name and a
' five-digit code. ReadFileValue and WriteFileValue keep a single line in Reg.dat in the
' executable's folder. CoolName, CoolVal and CoolBeans hold the outcome that CoolStart in
' mdlInitial writes for the rest of the program.
Imports System.IO
Imports System.Security
Imports System.Runtime.InteropServices
Imports System.Text

Module mdlFunctions

    Public SubForm As Integer = 1
    ''' <summary>
    ''' Set by CoolStart: the short owner name, the five-digit code, and whether Reg.dat matched
    ''' that code; the demo defaults are "N/A", "00000" and False.
    ''' </summary>
    Public CoolName As String
    Public CoolVal As String
    Public CoolBeans As Boolean

    '****************** CREATEPROCESS ROUTINE !!!*******************************
    <DllImport("coredll.dll")> _
      Public Function CreateProcess(ByVal imageName As String, ByVal cmdLine As String, ByVal lpProcessAttributes As IntPtr, ByVal lpThreadAttributes As IntPtr, ByVal boolInheritHandles As Int32, ByVal dwCreationFlags As Int32, ByVal lpEnvironment As IntPtr, ByVal lpCurrentDir As IntPtr, ByVal si As Byte(), ByVal pi As ProcessInfo) As Int32
    End Function

    ' @DOC = Process Information Structure
    Public Class ProcessInfo
        ''' <summary>
        ''' Handles and ids that CreateProcess fills in for the started process and its main thread.
        ''' </summary>
        Public hProcess As Int32
        Public hThread As Int32
        Public ProcessID As Int32
        Public ThreadID As Int32
    End Class

    ''' <summary>
    ''' The key handle comes back through the ByRef phkResult, and the return value is an error code
    ''' where 0 means ERROR_SUCCESS.
    ''' </summary>
    <DllImport("coredll.dll", CharSet:=CharSet.Unicode)> _
Public Function RegOpenKeyExW(ByVal hKey As Int32, _
ByVal lpSubKey As String, ByVal ulOptions As Int32, _
ByVal samDesired As Int32, ByRef phkResult As Int32) As Int32

    End Function


    Public Declare Function RegOpenKeyEx Lib "Coredll" Alias "RegOpenKeyExW" (ByVal hKey As Long, ByVal lpSubKey As String, _
  ByVal ulOptions As Long, ByVal samDesired As Long, ByVal phkResult As Long) As Long

    ''' <summary>
    ''' The members count up from REG_NONE = 0, and REG_DWORD_LITTLE_ENDIAN is pinned to 4, the same
    ''' value as REG_DWORD, so REG_DWORD_BIG_ENDIAN continues at 5 and REG_MULTI_SZ lands on 7.
    ''' </summary>
    Public Enum REG_DATA_TYP
        REG_NONE
        REG_SZ
        REG_EXPAND_SZ
        REG_BINARY
        REG_DWORD
        REG_DWORD_LITTLE_ENDIAN = 4
        REG_DWORD_BIG_ENDIAN
        REG_LINK
        REG_MULTI_SZ
        REG_RESOURCE_LIST
        REG_FULL_RESOURCE_DESCRIPTOR
        REG_RESOURCE_REQUIREMENTS_LIST
    End Enum

    ''' <summary>
    ''' Opens the subkey if it exists and creates it otherwise; lpdwDisposition reports which of the
    ''' two happened.
    ''' </summary>
    <DllImport("coredll.dll", CharSet:=CharSet.Unicode)> _
Public Function RegCreateKeyExW( _
  ByVal hKey As Int32, _
  ByVal lpSubKey As String, _
  ByVal Reserved As Int32, _
  ByVal lpClass As String, _
  ByVal dwOptions As Int32, _
  ByVal samDesired As Int32, _
  ByVal lpSecurityAttributes As Int32, _
  ByRef phkResult As Int32, _
  ByRef lpdwDisposition As Int32) _
As Int32

    End Function


    ''' <summary>
    ''' This overload passes a 32-bit value by reference, for DWORD data whose cbData is 4 bytes.
    ''' </summary>
    <DllImport("coredll.dll", CharSet:=CharSet.Unicode)> _
Public Function RegSetValueExW( _
ByVal hKey As Int32, _
 ByVal lpValueName As String, _
ByVal Reserved As Int32, _
ByVal dwType As Int32, _
ByRef lpData As Int32, _
ByVal cbData As Int32 _
) As Int32

    End Function


    ''' <summary>
    ''' Same entry point as RegSetValueExW, but the data is a string; cbData is a length in bytes,
    ''' not characters.
    ''' </summary>
    <DllImport("coredll.dll", EntryPoint:="RegSetValueExW", CharSet:=CharSet.Unicode)> _
Public Function RegSetValueExWString(ByVal hKey As Int32, _
                                       ByVal lpValueName As String, _
                                       ByVal Reserved As Int32, _
                                       ByVal dwType As Int32, _
                                       ByVal lpData As String, _
                                       ByVal cbData As Int32 _
                                       ) As Int32
    End Function

    <DllImport("coredll.dll", CharSet:=CharSet.Unicode)> _
Public Function RegQueryValueExW(ByVal hKey As Int32, _
       ByVal lpValueName As String, _
       ByVal lpReserved As Int32, _
       ByRef lpType As Int32, _
       ByRef lpData As Int32, _
       ByRef lpcbData As Int32 _
) As Int32

    End Function

       ''' <summary>
       ''' When lpData is null, lpcbData receives the size the value needs in bytes; GetRegKey
       ''' relies on this for its first of two calls.
       ''' </summary>
       <DllImport("coredll.dll", EntryPoint:="RegQueryValueExW", CharSet:=CharSet.Unicode)> _
Public Function RegQueryValueExWString(ByVal hKey As Int32, _
      ByVal lpValueName As String, _
      ByVal lpReserved As Int32, _
      ByRef lpType As Int32, _
      ByVal lpData As String, _
      ByRef lpcbData As Int32 _
) As Int32

    End Function

    <DllImport("coredll.dll", CharSet:=CharSet.Unicode)> _
Public Function RegCloseKey(ByVal hKey As Int32) As Int32

    End Function

    ''' <summary>
    ''' lpLCData is the output buffer, and cchData is its size in characters.
    ''' </summary>
    <DllImport("coredll.dll", CharSet:=CharSet.Unicode)> _
Public Function GetLocaleInfo(ByVal Locale As Int32, _
      ByVal LCType As Int32, _
      ByVal lpLCData As String, _
      ByVal cchData As Int32 _
) As Int32

    End Function

    'Registry Error defined constants
    Const ERROR_SUCCESS = 0 '// Successful operation 
    Const ERROR_MORE_DATA = 234 '// buffer is to small

    'Predefined constants
    Const HKEY_CURRENT_USER As Long = &H80000001

    ' Locale Types
    Const LOCALE_SCURRENCY As Integer = 20 '  local monetary symbol 
    Const LOCALE_STHOUSAND As Integer = 15 '  thousand separator
    Const LOCALE_SDECIMAL As Integer = 14  '  decimal separator 
    Const LOCALE_IDIGITS As Integer = 17    ' number of fractional digits 
    Const LOCALE_ICURRDIGITS As Integer = 25   ' # of digits after decimal in currency 


    ' @FUNC = Returns an icon object (or underlying bmp) to caller. Takes string
    Public Function GetIcon(ByVal name As String) As System.Drawing.Icon
        ' The resource name is built as assembly name + "." + name + ".ico", so name "Calc" in
        ' assembly "App" looks up "App.Calc.ico".
        Dim assem As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()

        ' Retrieves the Icon being passed by the string and converting it to an ico
        Return New System.Drawing.Icon(assem.GetManifestResourceStream(assem.GetName().Name & "." & name & ".ico"))
    End Function

    ''' <summary>
    ''' Checks each trimmed character on its own, so position and count are not checked: "1-2E,"
    ''' passes, and an empty string passes because the loop never runs.
    ''' </summary>
    Public Function NumericCheck(ByVal strValue As String) As Boolean
        strValue = Trim(strValue)
        Dim q As Integer
        For q = 1 To Len(strValue)
            If IsNumeric(Mid(strValue, q, 1)) = True Or Mid(strValue, q, 1) = "," Or Mid(strValue, q, 1) = "." Or Mid(strValue, q, 1) = "-" Or Mid(strValue, q, 1) = "E" Then
            Else
                NumericCheck = False
                Exit Function
            End If
        Next q
        NumericCheck = True
    End Function

    Public Function SolveQuadraticLow(ByVal a As Double, ByVal b As Double, ByVal c As Double) As Double

        Dim Root1 As Double, Root2 As Double, ReturnVal As Double

        ' Quadratic formula. A negative discriminant makes ^ 0.5 NaN, so the result is NaN. When a
        ' is 0, the division yields an infinity or NaN.
        Root1 = (-1.0 * b - (b ^ 2 - 4.0 * a * c) ^ 0.5) / (2.0 * a)
        Root2 = (-1.0 * b + (b ^ 2 - 4.0 * a * c) ^ 0.5) / (2.0 * a)

        ' A negative a reverses the order of the two roots, so they are compared rather than
        ' always taking Root1; for a=1, b=-3, c=2 the roots are 1 and 2, and 1 is returned.
        If Root1 < Root2 Then
            ReturnVal = Root1
        Else
            ReturnVal = Root2
        End If

        Return ReturnVal

    End Function

    Public Function SolveQuadraticHigh(ByVal a As Double, ByVal b As Double, ByVal c As Double) As Double

        Dim Root1 As Double, Root2 As Double, ReturnVal As Double

        Root1 = (-1.0 * b - (b ^ 2 - 4.0 * a * c) ^ 0.5) / (2.0 * a)
        Root2 = (-1.0 * b + (b ^ 2 - 4.0 * a * c) ^ 0.5) / (2.0 * a)

        ' Same roots as SolveQuadraticLow, keeping the larger one; for a=1, b=-3, c=2 this gives
        ' 2.
        If Root1 > Root2 Then
            ReturnVal = Root1
        Else
            ReturnVal = Root2
        End If

        Return ReturnVal

    End Function

    Public Function XYrotation(ByVal Center As SpacePoint, ByVal PointToRotate As SpacePoint, ByVal Angle As Double) As SpacePoint

        'Center = center line point
        'PointToRotate = the point that will be rotated, the anchor point
        'Angle = the angle in degrees to rotate the PointToRotate
        'Returns the PointToRotate's rotated location about the Center point

        If Angle > 360 Then
            ' Only one turn is removed, so 730 becomes 370, which still gives the right sin and
            ' cos.
            Angle = Angle - 360
        End If

        ' With t = 360 - Angle, sin t = -sin Angle, so the formulas below reduce to a
        ' counterclockwise rotation by Angle; for example, center (0,0), point (1,0) and 90
        ' degrees give (0,1).
        Angle = 360 - Angle

        ' A new structure starts zeroed, so the result's Z is 0 and not the input's Z.
        Dim TempReturn As SpacePoint

        TempReturn.X = Center.X + (Math.Sin(Angle * (Math.PI / 180)) * (PointToRotate.Y - Center.Y) + Math.Cos(Angle * (Math.PI / 180)) * (PointToRotate.X - Center.X))
        TempReturn.Y = Center.Y + (Math.Cos(Angle * (Math.PI / 180)) * (PointToRotate.Y - Center.Y) - Math.Sin(Angle * (Math.PI / 180)) * (PointToRotate.X - Center.X))

        XYrotation = TempReturn

    End Function

    Public Function GetTangentTip(ByVal Center As SpacePoint, ByVal OuterPoint As SpacePoint, ByVal VectorLength As Double) As SpacePoint

        Dim TempReturn As SpacePoint, CalcRadius As Double, Angle As Double, InclineLength As Double

        CalcRadius = ((Center.X - OuterPoint.X) ^ 2 + (Center.Y - OuterPoint.Y) ^ 2) ^ 0.5
        Angle = Math.Atan(VectorLength / CalcRadius) / (Math.PI / 180)
        InclineLength = CalcRadius / Math.Cos(Angle * Math.PI / 180)


        GetTangentTip = TempReturn

    End Function

    ''' <summary>
    ''' Scans from the right, counting characters until the first comma or period, so "12.345" gives
    ''' 3. An "E" met first gives -1, and a string with neither returns the default 0.
    ''' </summary>
    Public Function GetDecNum(ByVal strValue As String) As Integer
        Dim q As Integer, i As Integer

        For q = Len(strValue) To 1 Step -1
            If Mid(strValue, q, 1) = "E" Then
                GetDecNum = -1
                Exit Function
            End If

            If Mid(strValue, q, 1) = "," Or Mid(strValue, q, 1) = "." Then
                GetDecNum = i
                Exit Function
            End If
            i = i + 1
        Next

    End Function

    ''' <summary>
    ''' Returns the smaller value; the zero branches give the same result as the plain comparison,
    ''' so (5,0) gives 0 and (-2,3) gives -2.
    ''' </summary>
    Public Function GetLowest(ByVal IntVal1 As Integer, ByVal IntVal2 As Integer) As Integer
        If IntVal1 = IntVal2 Then
            GetLowest = IntVal1
        ElseIf IntVal1 > IntVal2 Then
            If IntVal2 = 0 Then
                GetLowest = 0
            Else
                GetLowest = IntVal2
            End If
        ElseIf IntVal2 > IntVal1 Then
            If IntVal1 = 0 Then
                GetLowest = 0
            Else
                GetLowest = IntVal1
            End If
        End If

    End Function

    Public Function ShowIEhelp()

        ' Starts iexplore.exe with Help.htm from the application folder as the command line; all
        ' other arguments are Nothing and the result is not checked.
        CreateProcess("iexplore.exe", GetCurrentPath() & "\" & "Help.htm", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

    End Function

    Public Function GetRegKey(ByVal lBaseKey As Integer, _
   ByVal lSubKey As String, ByVal lKey As String) As String

        Dim hKey As Int32
        Dim disposition As Int32
        Dim dataType As Int32
        Dim sSave As String
        Dim status As Int32
        Dim buffer As String
        Dim maxBuffLen As Int32

        ' RegCreateKeyExW is used for reading, so a missing subkey is created rather than
        ' reported.
        status = RegCreateKeyExW( _
          lBaseKey, _
          lSubKey, _
          0, _
          "", _
          0, _
          0, _
          0, _
          hKey, _
          disposition)

        ' First pass: no buffer, so maxBuffLen receives the size of the value in bytes.
        status = RegQueryValueExWString(hKey, lKey, 0, _
        REG_DATA_TYP.REG_SZ, Nothing, maxBuffLen)
        ' The buffer is sized with that byte count as a character count, and the second call fills
        ' it in place; NUL characters left after the value stay in the returned string.
        buffer = New String(Chr(0), maxBuffLen)
        status = RegQueryValueExWString(hKey, lKey, 0, _
        REG_DATA_TYP.REG_SZ, buffer, maxBuffLen)

        status = RegCloseKey(hKey)

        GetRegKey = buffer

    End Function

    Public Function GetUserID() As String

        ' Reads the Owner value of the device's owner information under HKEY_CURRENT_USER.
        GetUserID = GetRegKey(HKEY_CURRENT_USER, "\ControlPanel\Owner", "Owner")

    End Function

    Public Function GetUserNameShort() As String

        Dim StringA As String = GetUserID()
        Dim StringAFix As String
        Dim BlankChar As Char
        Dim SubLength As Integer
        Dim q As Integer

        BlankChar = " "
        SubLength = 0


        ' Reads positions 0 through 34, so StringA must hold at least 35 characters. The loop
        ' counts letters, digits, spaces and punctuation, and the Substring below keeps that many
        ' from the start. For this to work, the valid characters must form a prefix followed by
        ' padding, as in "Ann Lee" plus NULs giving "Ann Lee".
        For q = 0 To 34
            If Char.IsLetterOrDigit(StringA(q)) = True Or StringA(q) = BlankChar Or Char.IsPunctuation(StringA(q)) = True Then
                SubLength = SubLength + 1
            End If
        Next q

        StringAFix = StringA.Substring(0, SubLength)

        GetUserNameShort = StringAFix

    End Function

    Public Function GetUserValue() As String

        Dim LTemp As Long, LResult As Long, PrevResult As Long, Temp As String, Ascii As Long, CoolVal2 As Long, CoolVal3 As Long
        Dim GetInitial As String = GetUserID()
        Dim Temp1 As String, Temp2 As String, CheckInitial As Char, NameLength As Integer
        Dim q As Integer, TempStr As String

        CheckInitial = " "
        NameLength = 0

        ' Same count as in GetUserNameShort: NameLength is the number of valid characters among
        ' the first 35.
        For q = 0 To 34
            If Char.IsLetterOrDigit(GetInitial(q)) = True Or GetInitial(q) = CheckInitial Or Char.IsPunctuation(GetInitial(q)) = True Then
                NameLength = NameLength + 1
            End If
        Next q

        If NameLength < 11 Then
            Temp = GetInitial

        End If

        ' Names longer than ten characters are reduced to their first five plus the five that end
        ' at NameLength, so exactly ten characters are hashed.
        If NameLength > 10 Then
            Temp1 = GetInitial.Substring(0, 5)
            Temp2 = GetInitial.Substring(NameLength - 5, 5)
            Temp = Temp1 & Temp2
            NameLength = 10
        End If

        ' Adds the square of each character code, plus 22 on the first character only (CoolVal2 is
        ' 1 just when LTemp is 0). For example, "AB" gives 22 + 65*65 + 66*66 = 8603.
        For q = 1 To NameLength
            LTemp = q - 1
            Ascii = Asc(Temp(q - 1))
            If LTemp = 0 Then CoolVal2 = 1 Else CoolVal2 = 0
            CoolVal3 = CoolVal2 * 22
            LResult = CoolVal3 + PrevResult
            PrevResult = LResult + (Ascii * Ascii)
        Next q

        ' The sum is never negative, so repeated subtraction takes it modulo 65536 into 0..65535.
        Do Until PrevResult <= 65535
            If PrevResult > 65535 Then PrevResult = PrevResult - 65536
        Loop

        TempStr = PrevResult.ToString()

        ' Left-pads with zeros to five digits, so 8603 becomes "08603" and the code always has the
        ' five characters CoolStart compares.
        If TempStr.Length < 5 Then
            If TempStr.Length = 4 Then TempStr = "0" + TempStr
            If TempStr.Length = 3 Then TempStr = "00" + TempStr
            If TempStr.Length = 2 Then TempStr = "000" + TempStr
            If TempStr.Length = 1 Then TempStr = "0000" + TempStr
        End If

        GetUserValue = TempStr


    End Function


    Public Function GetCurrentPath() As String

        GetCurrentPath = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)

    End Function

    Public Function WriteFileValue(ByVal DataToWrite As String) As Boolean

        Dim Path As String = GetCurrentPath() & "\" & "Reg" & ".dat"

        ' StreamWriter(path) replaces any existing Reg.dat, so the file holds only this one line.
        Dim SWrite As System.IO.StreamWriter = New System.IO.StreamWriter(Path)

        SWrite.WriteLine(DataToWrite)


        SWrite.Close()


    End Function

    Public Function ReadFileValue() As String

        Dim Test As String, Path As String, ReadVal As String

        Path = GetCurrentPath() & "\" & "Reg" & ".dat"

        ' A missing file is first created holding "99999", so the first read on a new install
        ' returns that line.
        If File.Exists(Path) = False Then
            WriteFileValue("99999")

        End If

        Dim sr As System.IO.StreamReader = New System.IO.StreamReader(Path)

        ' Only the first line is used; an empty file makes ReadLine return Nothing.
        Test = sr.ReadLine()

        sr.Close()


        ReadVal = Test

        ReadFileValue = ReadVal

    End Function

    ''' <summary>
    ''' XYrotation uses only X and Y; Z is carried along but not rotated.
    ''' </summary>
    Public Structure SpacePoint
        Dim X As Double
        Dim Y As Double
        Dim Z As Double
    End Structure


End Module
