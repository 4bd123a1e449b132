' Wraps the ANSI registry API so callers can name a root hive by its text name, such as
' "HKEY_CURRENT_USER", plus a subkey path, and test, create, read, write or delete keys and
' values. Every public routine first maps that name to the predefined root handle. When the name
' is not one of the seven it knows, the routine does nothing, or returns False or an empty string.
' It then opens the subkey, makes one or two API calls and closes the handle on its normal paths.
' The writers open the key without creating it, so sdaCreateKey must run first for a key that does
' not exist yet.
Option Strict Off
Option Explicit On

Module modReg
	Public Const READ_CONTROL As Integer = &H20000
	Public Const STANDARD_RIGHTS_READ As Integer = (READ_CONTROL)
	Public Const STANDARD_RIGHTS_WRITE As Integer = (READ_CONTROL)

	Public Const KEY_QUERY_VALUE As Integer = &H1
	Public Const KEY_SET_VALUE As Integer = &H2
	Public Const KEY_CREATE_SUB_KEY As Integer = &H4
	Public Const KEY_ENUMERATE_SUB_KEYS As Integer = &H8
	Public Const KEY_NOTIFY As Integer = &H10
	Public Const KEY_CREATE_LINK As Integer = &H20
	Public Const SYNCHRONIZE As Integer = &H100000
	Public Const STANDARD_RIGHTS_ALL As Integer = &H1F0000
	''' <summary>
	''' Works out to &amp;H20019, from &amp;H20000 Or &amp;H1 Or &amp;H8 Or &amp;H10. The And Not
	''' SYNCHRONIZE step changes nothing because none of the parts sets bit &amp;H100000.
	''' </summary>
	Public Const KEY_READ As Integer = ((STANDARD_RIGHTS_READ Or KEY_QUERY_VALUE Or KEY_ENUMERATE_SUB_KEYS Or KEY_NOTIFY) And (Not SYNCHRONIZE))
	''' <summary>
	''' Works out to &amp;H20006: read control plus the set-value and create-subkey bits. This is
	''' the access the setters and deleters request.
	''' </summary>
	Public Const KEY_WRITE As Integer = ((STANDARD_RIGHTS_WRITE Or KEY_SET_VALUE Or KEY_CREATE_SUB_KEY) And (Not SYNCHRONIZE))
	''' <summary>
	''' Works out to &amp;H1F003F: all standard rights plus the six key-specific bits.
	''' </summary>
	Public Const KEY_ALL_ACCESS As Integer = ((STANDARD_RIGHTS_ALL Or KEY_QUERY_VALUE Or KEY_SET_VALUE Or KEY_CREATE_SUB_KEY Or KEY_ENUMERATE_SUB_KEYS Or KEY_NOTIFY Or KEY_CREATE_LINK) And (Not SYNCHRONIZE))
	''' <summary>
	''' Equal to KEY_READ, &amp;H20019, since KEY_READ already has the SYNCHRONIZE bit clear.
	''' </summary>
	Public Const KEY_EXECUTE As Integer = ((KEY_READ) And (Not SYNCHRONIZE))

	''' <summary>
	''' Type codes that registry calls take and report. sdaGetRegEntry decodes only REG_SZ,
	''' REG_DWORD and REG_BINARY.
	''' </summary>
	Public Const REG_NONE As Short = (0) ' no value type
	Public Const REG_SZ As Short = (1) ' Unicode nul terminated string
	Public Const REG_EXPAND_SZ As Short = (2) ' Unicode nul terminated string w/enviornment var
	Public Const REG_BINARY As Short = (3) ' Free form binary
	Public Const REG_DWORD As Short = (4)
	Public Const REG_DWORD_LITTLE_ENDIAN As Short = (4) ' 32-bit number
	Public Const REG_DWORD_BIG_ENDIAN As Short = (5) ' 32-bit number
	Public Const REG_LINK As Short = (6) ' Symbolic Link (unicode)
	Public Const REG_MULTI_SZ As Short = (7) ' Multiple Unicode strings
	Public Const REG_RESOURCE_LIST As Short = (8) ' Resource list in the resource map
	Public Const REG_FULL_RESOURCE_DESCRIPTOR As Short = (9) ' Resource list in the hardware description
	Public Const REG_RESOURCE_REQUIREMENTS_LIST As Short = (10)

	''' <summary>
	''' API results are compared only with ERROR_SUCCESS, so any nonzero return is treated as
	''' failure.
	''' </summary>
	Public Const ERROR_SUCCESS As Short = (0)

	Public Const ERROR_BADDB As Short = (1)
	Public Const ERROR_BADKEY As Short = (2)
	Public Const ERROR_CANTOPEN As Short = (3)
	Public Const ERROR_CANTREAD As Short = (4)
	Public Const ERROR_CANTWRITE As Short = (5)
	Public Const ERROR_OUTOFMEMORY As Short = (6)
	Public Const ERROR_INVALID_PARAMETER As Short = (7)
	Public Const ERROR_ACCESS_DENIED As Short = (8)
	Public Const ERROR_INVALID_PARAMETERS As Short = (87)
	Public Const ERROR_NO_MORE_ITEMS As Short = (259)

	''' <summary>
	''' The A aliases are the ANSI entry points, so String arguments are passed as single-byte
	''' code-page text.
	''' </summary>
	Public Declare Function RegOpenKeyEx Lib "advapi32.dll" Alias "RegOpenKeyExA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer
	Public Declare Function RegQueryValueEx Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As String, ByRef lpcbData As Integer) As Integer
	Public Declare Function RegCreateKey Lib "advapi32.dll" Alias "RegCreateKeyA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByRef phkResult As Integer) As Integer
	Public Declare Function RegSetValueEx Lib "advapi32.dll" Alias "RegSetValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As Integer, ByVal lpData As String, ByVal cbData As Integer) As Integer
	''' <summary>
	''' Same entry point as RegSetValueEx, declared again so lpData can be a ByRef Integer, giving
	''' the API the address of a 32-bit value for REG_DWORD writes.
	''' </summary>
	Public Declare Function RegSetValueExA Lib "advapi32.dll" Alias "RegSetValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As Integer, ByRef lpData As Integer, ByVal cbData As Integer) As Integer
	''' <summary>
	''' A third declaration of the same entry point, taking lpData as a ByRef Byte. sdaSetRegBinary
	''' passes the first data element of its byte array here.
	''' </summary>
	Public Declare Function RegSetValueExB Lib "advapi32.dll" Alias "RegSetValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As Integer, ByRef lpData As Byte, ByVal cbData As Integer) As Integer
	Public Declare Function RegCloseKey Lib "advapi32.dll" (ByVal hKey As Integer) As Integer
	Public Declare Function RegDeleteKey Lib "advapi32.dll" Alias "RegDeleteKeyA" (ByVal hKey As Integer, ByVal lpSubKey As String) As Integer
	Public Declare Function RegDeleteValue Lib "advapi32.dll" Alias "RegDeleteValueA" (ByVal hKey As Integer, ByVal lpValueName As String) As Integer

	Public Function sdaTestKeyExist(ByRef strKey As String, ByRef strSubKeys As String) As Boolean
		'Use this function to check the existence of a KEY
		Dim hRoot As Integer
		Dim Key As Integer

		' Exact, case-sensitive match under the default binary comparison. The hex values are the
		' predefined root handles, so HKEY_LOCAL_MACHINE becomes &H80000002. Any other text, such
		' as "HKLM", ends the function with False.
		Select Case strKey
			Case "HKEY_CLASSES_ROOT"
				hRoot = &H80000000
			Case "HKEY_CURRENT_CONFIG"
				hRoot = &H80000005
			Case "HKEY_CURRENT_USER"
				hRoot = &H80000001
			Case "HKEY_DYN_DATA"
				hRoot = &H80000006
			Case "HKEY_LOCAL_MACHINE"
				hRoot = &H80000002
			Case "HKEY_PERFORMANCE_DATA"
				hRoot = &H80000004
			Case "HKEY_USERS"
				hRoot = &H80000003
			Case Else
				sdaTestKeyExist = False
				Exit Function
		End Select
		' True means the key could be opened with KEY_READ, so a key that exists but denies read
		' access also gives False. The handle is closed at once because only the outcome is
		' needed.
		If Not (ERROR_SUCCESS = RegOpenKeyEx(hRoot, strSubKeys, 0, KEY_READ, Key)) Then
			sdaTestKeyExist = False
		Else
			sdaTestKeyExist = True
			Call RegCloseKey(Key)
		End If
	End Function

	''' <summary>
	''' The result string depends on the stored type: REG_SZ gives text, REG_DWORD gives "&amp;H"
	''' hex and REG_BINARY gives raw characters. An unknown hive, a key that will not open, or any
	''' other type gives an empty string.
	''' </summary>
	Public Function sdaGetRegEntry(ByRef strKey As String, ByRef strSubKeys As String, ByRef strValName As String) As String
		On Error GoTo lblErr
		'Use this function to retrieve a SET of information
		Dim strReturned As String
		Dim lngVarLength As Integer
		Dim lngKeyHandle As Integer
		Dim lngType As Integer
		Dim lngResult As Integer
		Dim hRoot As Integer

		'Initialize...
		strReturned = ""

		Select Case strKey
			Case "HKEY_CLASSES_ROOT"
				hRoot = &H80000000
			Case "HKEY_CURRENT_CONFIG"
				hRoot = &H80000005
			Case "HKEY_CURRENT_USER"
				hRoot = &H80000001
			Case "HKEY_DYN_DATA"
				hRoot = &H80000006
			Case "HKEY_LOCAL_MACHINE"
				hRoot = &H80000002
			Case "HKEY_PERFORMANCE_DATA"
				hRoot = &H80000004
			Case "HKEY_USERS"
				hRoot = &H80000003
			Case Else
				sdaGetRegEntry = ""
				Exit Function
		End Select

		If Not (ERROR_SUCCESS = RegOpenKeyEx(hRoot, strSubKeys, 0, KEY_READ, lngKeyHandle)) Then
			sdaGetRegEntry = ""
			Exit Function
		End If
		' The first query passes a zero length, so the API only reports the needed size in
		' lngVarLength. The buffer is then filled with that many spaces and the second query
		' copies the data into it.
		lngResult = RegQueryValueEx(lngKeyHandle, strValName, 0, lngType, strReturned, lngVarLength)
		strReturned = Space(lngVarLength)
		lngResult = RegQueryValueEx(lngKeyHandle, strValName, 0, lngType, strReturned, lngVarLength)
		' The key is closed before decoding because the code below uses only the copied string and
		' lngType.
		If Not (ERROR_SUCCESS = RegCloseKey(lngKeyHandle)) Then
			'Close any open registration keys
		End If
		' The type comes from the query, not from the caller. A type not listed here, such as
		' REG_EXPAND_SZ or REG_MULTI_SZ, returns an empty string.
		Select Case lngType
			Case REG_SZ
				' A value stored with its terminating nul is returned without it.
				sdaGetRegEntry = Left(strReturned, InStr(strReturned & vbNullChar, vbNullChar) - 1)
			Case REG_DWORD
				' The four bytes of the value, low byte first.
				sdaGetRegEntry = "&H" & Hex(BitConverter.ToInt32(System.Text.Encoding.Default.GetBytes(strReturned), 0))
			Case REG_BINARY
				sdaGetRegEntry = strReturned
			Case Else
				sdaGetRegEntry = ""
				Exit Function
		End Select
lblExit:
		On Error GoTo 0
		Exit Function
lblErr:
		On Error GoTo 0
		' Any runtime error, for example in the byte conversion, is shown in a message box. Resume
		' lblExit then clears the error and leaves.
		MsgBox(Err.Number & ">  " & ErrorToString(), MsgBoxStyle.Critical, "sdaGetRegEntry")
		Resume lblExit
	End Function

	Public Sub sdaCreateKey(ByRef strKey As String, ByRef strSubKeys As String)
		'Use this routine to set a KEY
		Dim hRoot As Integer
		Dim Key As Integer

		Select Case strKey
			Case "HKEY_CLASSES_ROOT"
				hRoot = &H80000000
			Case "HKEY_CURRENT_CONFIG"
				hRoot = &H80000005
			Case "HKEY_CURRENT_USER"
				hRoot = &H80000001
			Case "HKEY_DYN_DATA"
				hRoot = &H80000006
			Case "HKEY_LOCAL_MACHINE"
				hRoot = &H80000002
			Case "HKEY_PERFORMANCE_DATA"
				hRoot = &H80000004
			Case "HKEY_USERS"
				hRoot = &H80000003
			Case Else
				Exit Sub
		End Select
		' RegCreateKey opens the key if it already exists and otherwise creates it along its path.
		' A failure is silent, and the handle is closed at once because only the key's existence
		' matters.
		If ERROR_SUCCESS = RegCreateKey(hRoot, strSubKeys, Key) Then
			Call RegCloseKey(Key)
		End If
	End Sub

	Public Sub sdaSetRegValue(ByRef strKey As String, ByRef strSubKeys As String, ByRef strValName As String, ByRef Value As Integer)
		On Error GoTo lblErr
		'Use this routine to store a LONG integer or STRING on the system registry
		Dim tmpLength As Integer
		Dim lngKeyHandle As Integer
		Dim lngType As Integer
		Dim hRoot As Integer

		Select Case strKey
			Case "HKEY_CLASSES_ROOT"
				hRoot = &H80000000
			Case "HKEY_CURRENT_CONFIG"
				hRoot = &H80000005
			Case "HKEY_CURRENT_USER"
				hRoot = &H80000001
			Case "HKEY_DYN_DATA"
				hRoot = &H80000006
			Case "HKEY_LOCAL_MACHINE"
				hRoot = &H80000002
			Case "HKEY_PERFORMANCE_DATA"
				hRoot = &H80000004
			Case "HKEY_USERS"
				hRoot = &H80000003
			Case Else
				Exit Sub
		End Select

		' The key is opened with KEY_WRITE, not created, so a missing subkey makes the routine
		' return without writing anything.
		If Not (ERROR_SUCCESS = RegOpenKeyEx(hRoot, strSubKeys, 0, KEY_WRITE, lngKeyHandle)) Then
			Exit Sub
		End If
		lngType = REG_DWORD
		tmpLength = 4
		' Value is ByRef, so the API reads tmpLength = 4 bytes from the integer's address. A
		' stored 42 reads back through sdaGetRegEntry as "&H2A".
		If Not (ERROR_SUCCESS = RegSetValueExA(lngKeyHandle, strValName, 0, lngType, Value, tmpLength)) Then
			Call RegCloseKey(lngKeyHandle)
			Exit Sub
		End If
		If Not (ERROR_SUCCESS = RegCloseKey(lngKeyHandle)) Then
			'Close any open registration keys
		End If
lblExit:
		On Error GoTo 0
		Exit Sub
lblErr:
		On Error GoTo 0
		MsgBox(Err.Number & "-  " & ErrorToString(), MsgBoxStyle.Critical, "sdaSetRegValue")
		Resume lblExit
	End Sub

	Public Sub sdaSetRegString(ByRef strKey As String, ByRef strSubKeys As String, ByRef strValName As String, ByRef Value As String)
		On Error GoTo lblErr
		'Use this routine to store a LONG integer or STRING on the system registry
		Dim tmpLength As Integer
		Dim lngKeyHandle As Integer
		Dim lngType As Integer
		Dim hRoot As Integer

		Select Case strKey
			Case "HKEY_CLASSES_ROOT"
				hRoot = &H80000000
			Case "HKEY_CURRENT_CONFIG"
				hRoot = &H80000005
			Case "HKEY_CURRENT_USER"
				hRoot = &H80000001
			Case "HKEY_DYN_DATA"
				hRoot = &H80000006
			Case "HKEY_LOCAL_MACHINE"
				hRoot = &H80000002
			Case "HKEY_PERFORMANCE_DATA"
				hRoot = &H80000004
			Case "HKEY_USERS"
				hRoot = &H80000003
			Case Else
				Exit Sub
		End Select

		If Not (ERROR_SUCCESS = RegOpenKeyEx(hRoot, strSubKeys, 0, KEY_WRITE, lngKeyHandle)) Then
			Exit Sub
		End If
		lngType = REG_SZ
		' The byte count passed is LenB(Value). sdaGetRegEntry cuts at the first nul, so the text
		' reads back whether or not a terminator is stored.
		tmpLength = LenB(Value)
		If Not (ERROR_SUCCESS = RegSetValueEx(lngKeyHandle, strValName, 0, lngType, Value, tmpLength)) Then
			Call RegCloseKey(lngKeyHandle)
			Exit Sub
		End If
		If Not (ERROR_SUCCESS = RegCloseKey(lngKeyHandle)) Then
			'Close any open registration keys
		End If
lblExit:
		On Error GoTo 0
		Exit Sub
lblErr:
		On Error GoTo 0
		MsgBox(Err.Number & "-  " & ErrorToString(), MsgBoxStyle.Critical, "sdaSetRegString")
		Resume lblExit
	End Sub

	Public Sub sdaSetRegBinary(ByRef strKey As String, ByRef strSubKeys As String, ByRef strValName As String, ByRef Value As String)
		On Error GoTo lblErr
		'Use this routine to store a LONG integer or STRING on the system registry
		Dim tmpLength As Integer
		Dim lngKeyHandle As Integer
		Dim lngType As Integer
		Dim hRoot As Integer
		Dim Loop1 As Short
		Dim lngBinary() As Byte

		Select Case strKey
			Case "HKEY_CLASSES_ROOT"
				hRoot = &H80000000
			Case "HKEY_CURRENT_CONFIG"
				hRoot = &H80000005
			Case "HKEY_CURRENT_USER"
				hRoot = &H80000001
			Case "HKEY_DYN_DATA"
				hRoot = &H80000006
			Case "HKEY_LOCAL_MACHINE"
				hRoot = &H80000002
			Case "HKEY_PERFORMANCE_DATA"
				hRoot = &H80000004
			Case "HKEY_USERS"
				hRoot = &H80000003
			Case Else
				Exit Sub
		End Select

		If Not (ERROR_SUCCESS = RegOpenKeyEx(hRoot, strSubKeys, 0, KEY_WRITE, lngKeyHandle)) Then
			Exit Sub
		End If
		lngType = REG_BINARY
		tmpLength = LenB(Value)
		' ReDim with upper bound tmpLength gives indexes 0 to tmpLength. The loop fills 1 to
		' tmpLength to match Mid's 1-based positions, so index 0 stays unused.
		ReDim lngBinary(tmpLength)

		' Each character becomes one byte holding its Asc code in the current code page. Loop1 is
		' a Short, so a count past 32767 overflows and goes to lblErr.
		For Loop1 = 1 To tmpLength
			lngBinary((Loop1)) = Asc(Mid(Value, Loop1, 1))
		Next Loop1
		' Passing lngBinary(1) hands over the first filled element, with tmpLength as the byte
		' count.
		If Not (ERROR_SUCCESS = RegSetValueExB(lngKeyHandle, strValName, 0, REG_BINARY, lngBinary(1), tmpLength)) Then
			Call RegCloseKey(lngKeyHandle)
			Exit Sub
		End If
		If Not (ERROR_SUCCESS = RegCloseKey(lngKeyHandle)) Then
			'Close any open registration keys
		End If
lblExit:
		On Error GoTo 0
		Exit Sub
lblErr:
		On Error GoTo 0
		MsgBox(Err.Number & "-  " & ErrorToString(), MsgBoxStyle.Critical, "sdaSetRegBinary")
		Resume lblExit
	End Sub

	Public Sub sdaDeleteKey(ByRef strKey As String, ByRef strSubKeys As String)
		'Use this sub to delete a KEY
		Dim hRoot As Integer
		Dim Key As Integer

		Select Case strKey
			Case "HKEY_CLASSES_ROOT"
				hRoot = &H80000000
			Case "HKEY_CURRENT_CONFIG"
				hRoot = &H80000005
			Case "HKEY_CURRENT_USER"
				hRoot = &H80000001
			Case "HKEY_DYN_DATA"
				hRoot = &H80000006
			Case "HKEY_LOCAL_MACHINE"
				hRoot = &H80000002
			Case "HKEY_PERFORMANCE_DATA"
				hRoot = &H80000004
			Case "HKEY_USERS"
				hRoot = &H80000003
			Case Else
				Exit Sub
		End Select
		' When the open fails, for example because the key is missing, nothing is deleted and no
		' message is shown. The key is deleted by its path below the root.
		If (ERROR_SUCCESS = RegOpenKeyEx(hRoot, strSubKeys, 0, KEY_WRITE, Key)) Then
			Call RegDeleteKey(hRoot, strSubKeys)
			Call RegCloseKey(Key)
		End If
	End Sub

	Public Sub sdaDeleteValue(ByRef strKey As String, ByRef strSubKeys As String, ByRef strValName As String)
		'Use this sub to delete a single VALUE
		Dim hRoot As Integer
		Dim Key As Integer

		Select Case strKey
			Case "HKEY_CLASSES_ROOT"
				hRoot = &H80000000
			Case "HKEY_CURRENT_CONFIG"
				hRoot = &H80000005
			Case "HKEY_CURRENT_USER"
				hRoot = &H80000001
			Case "HKEY_DYN_DATA"
				hRoot = &H80000006
			Case "HKEY_LOCAL_MACHINE"
				hRoot = &H80000002
			Case "HKEY_PERFORMANCE_DATA"
				hRoot = &H80000004
			Case "HKEY_USERS"
				hRoot = &H80000003
			Case Else
				Exit Sub
		End Select

		' Unlike sdaDeleteKey, the value is removed through the opened handle. The delete result
		' is not checked, so a value that does not exist is passed over without notice.
		If (ERROR_SUCCESS = RegOpenKeyEx(hRoot, strSubKeys, 0, KEY_WRITE, Key)) Then
			Call RegDeleteValue(Key, strValName)
			Call RegCloseKey(Key)
		End If
	End Sub
End Module
