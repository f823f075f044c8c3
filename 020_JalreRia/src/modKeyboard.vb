' Finds which key and which shift state type a given character on the current thread's keyboard
' layout. VkKeyScanEx returns both in one 16-bit value: the key code in the low byte and the shift
' flags in the high byte. Each public function makes its own lookup into the shared iKey field.
Option Strict Off
Option Explicit On
Module ModKeyBoard
	
	Private iKey As Short
	Public Declare Function GetKeyboardLayout Lib "user32" (ByVal dwLayout As Integer) As Integer
	Public Declare Function LoadKeyboardLayout Lib "user32"  Alias "LoadKeyboardLayoutA"(ByVal pwszKLID As String, ByVal flags As Integer) As Integer
	Public Declare Function MapVirtualKey Lib "user32.dll" Alias "MapVirtualKeyA"(ByVal wCode As Integer, ByVal wMapType As Integer) As Integer
	Public Declare Function VkKeyScanEx Lib "user32.dll" Alias "VkKeyScanExA"(ByVal ch As Byte, ByVal dwhkl As Integer) As Short
	
	Public Function VKCode(ByVal char_Renamed As String) As Short
		iKey = VkKeyScanEx(CByte(Asc(char_Renamed)), GetKeyboardLayout(0))
		VKCode = LoByte(iKey)
	End Function
	
	Public Function ShiftState(ByVal char_Renamed As String) As Short
		iKey = VkKeyScanEx(CByte(Asc(char_Renamed)), GetKeyboardLayout(0))
		ShiftState = HiByte(iKey)
	End Function
	
	Private Function LoByte(ByVal Word As Short) As Byte
		LoByte = CByte((Word) And &HFF)
	End Function
	
	Private Function HiByte(ByVal Word As Short) As Byte
		' A result of -1, meaning no key types the character, gives 255 here and in LoByte.
		HiByte = CByte(((Word) And &HFF00) \ 256)
	End Function
	
End Module
