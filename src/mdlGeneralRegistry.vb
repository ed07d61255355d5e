' Creates registry keys and reads and writes registry values through My.Computer.Registry, with
' the root hive passed as a name string. CreateNewKey and SetKeyValue build their target from that
' root name plus a subkey path. RetrieveRegValue always reads under HKEY_LOCAL_MACHINE\SOFTWARE.
' Every method catches its own exceptions and shows a message box instead of raising, so callers
' never see a failure.
Option Strict Off
Option Explicit On

Imports WinReg = Microsoft.Win32
Module mdlGeneralRegistry

	
	Private Const REG_SZ As Long = 1
	Private Const REG_DWORD As Long = 4
	
	Private Const HKEY_CLASSES_ROOT As Integer = &H80000000
	Private Const HKEY_CURRENT_USER As Integer = &H80000001
	Private Const HKEY_LOCAL_MACHINE As Integer = &H80000002
	Private Const HKEY_USERS As Integer = &H80000003
	
	Const ERROR_NONE As Integer = 0
	Const ERROR_BADDB As Integer = 1
	Const ERROR_BADKEY As Integer = 2
	Const ERROR_CANTOPEN As Integer = 3
	Const ERROR_CANTREAD As Integer = 4
	Const ERROR_CANTWRITE As Integer = 5
	Const ERROR_OUTOFMEMORY As Integer = 6
	Const ERROR_INVALID_PARAMETER As Integer = 7
	Const ERROR_ACCESS_DENIED As Integer = 8
	
	Private Const ERROR_INVALID_PARAMETERS As Integer = 87
	Private Const ERROR_NO_MORE_ITEMS As Integer = 259
	
	
	Private Const KEY_ALL_ACCESS As Integer = &H3F
	Private Const REG_OPTION_NON_VOLATILE As Integer = 0
	
	
	''' <summary>
	''' Only the exact strings "HKEY_LOCAL_MACHINE" and "HKEY_CURRENT_USER" are acted on; any other
	''' root name does nothing and shows no message. CreateSubKey opens the key if it already
	''' exists, and Using releases the handle at once.
	''' </summary>
	Public Sub CreateNewKey(ByVal strPredefinedKey As String, ByVal sNewKeyName As String)
		Dim KeyPath As String
		
		Try
			KeyPath = sNewKeyName
			If strPredefinedKey = "HKEY_LOCAL_MACHINE" Then
				Using NewKey As WinReg.RegistryKey = My.Computer.Registry.LocalMachine.CreateSubKey(KeyPath)
				End Using
			ElseIf strPredefinedKey = "HKEY_CURRENT_USER" Then 
				Using NewKey As WinReg.RegistryKey = My.Computer.Registry.CurrentUser.CreateSubKey(KeyPath)
				End Using
			End If
		Catch e As Exception
			' Inside Catch, Err.Number and Err.Description reflect the caught exception.
			MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlGeneralRegistry.CreateNewKey")
		End Try
	End Sub
	
	Public Sub SetKeyValue(ByVal strPredefinedKey As String, ByVal sKeyName As String, ByVal sValueName As String, ByVal vValueSetting As Object, ByVal lValueType As Long)
		Try
			' SetValue needs a full path that starts with a root name, for example
			' "HKEY_CURRENT_USER" and "Software\App" give "HKEY_CURRENT_USER\Software\App". It
			' creates the key if it is missing and picks the value kind from the object's type.
			My.Computer.Registry.SetValue(strPredefinedKey & "\" & sKeyName, sValueName, vValueSetting)
		Catch e As Exception
			MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlGeneralRegistry.SetKeyValue")
		End Try
	End Sub
	
	Public Function RetrieveRegValue(ByVal strCompany As String, ByVal strProject As String, ByVal strValueName As String) As Object
        RetrieveRegValue = Nothing
		Try
			' Returns Nothing both when the key is missing and when the value name is absent, so
			' callers cannot tell these cases apart.
			RetrieveRegValue = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\" & strCompany & "\" & strProject, strValueName, Nothing)
		Catch ex As Exception
			MsgBox(Err.Description)
		End Try
	End Function
	
End Module
