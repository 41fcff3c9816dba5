Imports System.Web
Imports System.Windows.Forms

''' <summary>
''' Encodes a remapping as the spoken word, a dash, then three decimal digits for each typed
''' character or special key, and at most one trailing flag character. SetupWords reverses the digit
''' part for editing.
''' </summary>
Public Class UtilityRemapping

	Private Shared txtSetupWordFrom As System.Windows.Forms.TextBox
	Private Shared txtSetupWordTo As System.Windows.Forms.TextBox
	Private Shared mSpecialKey As String

	Public Sub New()
		txtSetupWordFrom = New System.Windows.Forms.TextBox
		txtSetupWordTo = New System.Windows.Forms.TextBox
	End Sub

	Public Shared Property SpecialKey As String
		Get
			Return mSpecialKey
		End Get
		Set(ByVal value As String)
			mSpecialKey = value
		End Set
	End Property

	Public Shared Function CheckValue(ByVal txtSetupWordFrom As String, ByVal txtSetupWordTo As String) As String

		Dim NewLineSymbol As Boolean
		Dim NoEnter As Boolean
		Dim AskConfirm As Boolean
		Dim txtValue As String = ""
		Dim i As Integer
		Dim Check_Destination As String
		Dim Check_Special As Boolean
		Dim destination As String = ""

		' Only the first marker found, checked in this order, is removed from the text. Any later
		' marker stays in and is parsed like a key name.
		If txtSetupWordTo.Contains("(RAW)") Then
			txtSetupWordTo = txtSetupWordTo.Replace("(RAW)", "")
		ElseIf txtSetupWordTo.Contains("(ADDENTER)") Then
			NewLineSymbol = True
			txtSetupWordTo = txtSetupWordTo.Replace("(ADDENTER)", "")
		ElseIf txtSetupWordTo.Contains("(ASKCONFIRM)") Then
			AskConfirm = True
			txtSetupWordTo = txtSetupWordTo.Replace("(ASKCONFIRM)", "")
		ElseIf txtSetupWordTo.Contains("(ADDNOENTER)") Then
			NoEnter = True
			txtSetupWordTo = txtSetupWordTo.Replace("(ADDNOENTER)", "")
		End If

		If txtSetupWordFrom <> "" Then

			Check_Destination = ""
			Check_Special = False

			txtValue = txtSetupWordFrom & "-"

			' Text outside parentheses is encoded one character at a time. Text inside parentheses
			' is looked up as a key name. With a from word of "go", the target "H(VK_TAB)" gives
			' "go-072009".
			For i = 1 To Len(txtSetupWordTo)
				destination = Mid(txtSetupWordTo, i, 1)
				' Any pending plain text is flushed before the key name starts, so the output
				' keeps the order of the input.
				If destination = "(" Then
					If Check_Destination <> "" Then
						txtValue = txtValue & TrasformaStringa(Check_Destination, False)
					End If
					Check_Special = True
					Check_Destination = ""
				End If
				If destination = ")" Then
					' A ")" with no "(" before it still flushes the pending text, as plain
					' characters.
					txtValue = txtValue & TrasformaStringa(Check_Destination, Check_Special)
					Check_Special = False
					Check_Destination = ""
				End If
				If destination <> ")" And destination <> "(" Then
					Check_Destination = Check_Destination & destination
				End If
			Next

			' Text left after the loop, including the tail of an unclosed "(", is encoded as plain
			' characters.
			If Check_Destination <> "" Then
				txtValue = txtValue & TrasformaStringa(Check_Destination, False)
			End If

			' The flag goes after all digit groups. This makes the length one more than a multiple
			' of three, and SetupWords uses that to tell the flag from the digits.
			If NewLineSymbol Then
				txtValue = txtValue & "#"
			End If
			If AskConfirm Then
				txtValue = txtValue & "?"
			End If
			If NoEnter Then
				txtValue = txtValue & "%"
			End If

			' Each character or key costs three digits, so 150 is about 50 entries. The limit also
			' counts the word prefix and the flag. On overflow the caller gets an empty string.
			If txtValue.Length > 150 Then
				NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Remapping words too long. Do not use more then 50 character.")
				Return ""
			End If
		End If

		' When the target held only a marker, the result is just the word, a dash and the flag
		' character.
		If txtSetupWordFrom <> "" And txtSetupWordTo = "" And NewLineSymbol = True Then
			txtValue = txtSetupWordFrom & "-#"
		End If
		If txtSetupWordFrom <> "" And txtSetupWordTo = "" And AskConfirm = True Then
			txtValue = txtSetupWordFrom & "-?"
		End If
		If txtSetupWordFrom <> "" And txtSetupWordTo = "" And NoEnter = True Then
			txtValue = txtSetupWordFrom & "-%"
		End If


		Return txtValue

	End Function

	'*****
	'stessa funzione nella classe topicactions nell' world server
	'*****
	Public Shared Function TrasformaStringa(ByVal stringa As String, ByVal specialKey As Boolean) As String
		Dim val As String = ""

		If Not specialKey Then
			val = StringToCHR(stringa)
		Else
			Select Case stringa
				Case "NEW"
					val = CInt("&h08").ToString '"VK_BACK"
				Case "VK_BACK"
					val = CInt("&h08")
				Case "VK_TAB"
					val = CInt("&h09")
				Case "VK_RETURN"
					val = CInt("&h0D")
				Case "VK_SHIFT"
					val = CInt("&h10")
				Case "VK_CONTROL"
					val = CInt("&h11")
				Case "VK_MENU"
					val = CInt("&h12")
				Case "VK_PAUSE"
					val = CInt("&h13")
				Case "VK_CAPITAL"
					val = CInt("&h14")
				Case "VK_ESCAPE"
					val = CInt("&h1B")
				Case "VK_SPACE"
					val = CInt("&h20")
				Case "VK_END"
					val = CInt("&h23")
				Case "VK_HOME"
					val = CInt("&h24")
				Case "VK_LEFT"
					val = CInt("&h25")
				Case "VK_UP"
					val = CInt("&h26")
				Case "VK_RIGHT"
					val = CInt("&h27")
				Case "VK_DOWN"
					val = CInt("&h28")
				Case "VK_PRINT"
					val = CInt("&h2A")
				Case "VK_SNAPSHOT"
					val = CInt("&h2C")
				Case "VK_INSERT"
					val = CInt("&h2D")
				Case "VK_DELETE"
					val = CInt("&h2E")
				Case "VK_LWIN"
					val = CInt("&h5B")
				Case "VK_RWIN"
					val = CInt("&h5C")
				Case "VK_NUMPAD0"
					val = CInt("&h60")
				Case "VK_NUMPAD1"
					val = CInt("&h61")
				Case "VK_NUMPAD2"
					val = CInt("&h62")
				Case "VK_NUMPAD3"
					val = CInt("&h63")
				Case "VK_NUMPAD4"
					val = CInt("&h64")
				Case "VK_NUMPAD5"
					val = CInt("&h65")
				Case "VK_NUMPAD6"
					val = CInt("&h66")
				Case "VK_NUMPAD7"
					val = CInt("&h67")
				Case "VK_NUMPAD8"
					val = CInt("&h68")
				Case "VK_NUMPAD9"
					val = CInt("&h69")
				Case "VK_MULTIPLY"
					val = CInt("&h6A")
				Case "VK_ADD"
					val = CInt("&h6B")
				Case "VK_SEPARATOR"
					val = CInt("&h6C")
				Case "VK_SUBTRACT"
					val = CInt("&h6D")
				Case "VK_DECIMAL"
					val = CInt("&h6E")
				Case "VK_DIVIDE"
					val = CInt("&h6F")
				Case "VK_F1"
					val = CInt("&h70")
				Case "VK_F2"
					val = CInt("&h71")
				Case "VK_F3"
					val = CInt("&h72")
				Case "VK_F4"
					val = CInt("&h73")
				Case "VK_F5"
					val = CInt("&h74")
				Case "VK_F6"
					val = CInt("&h75")
				Case "VK_F7"
					val = CInt("&h76")
				Case "VK_F8"
					val = CInt("&h77")
				Case "VK_F9"
					val = CInt("&h78")
				Case "VK_F10"
					val = CInt("&h79")
				Case "VK_F11"
					val = CInt("&h7A")
				Case "VK_F12"
					val = CInt("&h7B")
				Case "VK_F13"
					val = CInt("&h7C")
				Case "VK_F14"
					val = CInt("&h7D")
				Case "VK_F15"
					val = CInt("&h7E")
				Case "VK_F16"
					val = CInt("&h7F")
				Case "VK_F17"
					val = CInt("&h80")
				Case "VK_F18"
					val = CInt("&h81")
				Case "VK_F19"
					val = CInt("&h82")
				Case "VK_F20"
					val = CInt("&h83")
				Case "VK_F21"
					val = CInt("&h84")
				Case "VK_F22"
					val = CInt("&h85")
				Case "VK_F23"
					val = CInt("&h86")
				Case "VK_F24"
					val = CInt("&h87")
				Case "VK_NUMLOCK"
					val = CInt("&h90")
				Case "VK_SCROLL"
					val = CInt("&h91")
				Case "VK_LSHIFT"
					val = CInt("&hA0")
				Case "VK_RSHIFT"
					val = CInt("&hA1")
				Case "VK_LCONTROL"
					val = CInt("&hA2")
				Case "VK_RCONTROL"
					val = CInt("&hA3")
				Case "VK_LMENU"
					val = CInt("&hA4")
				Case "VK_RMENU"
					val = CInt("&hA5")
			End Select

			' Keeps every key the same width as a character, so the decoder can split on fixed
			' groups of three.
			Do While val.Length < 3
				val = "0" & val
			Loop
		End If

		Return val

		'' *******************************************
		''
		''      VIRTUAL-KEY CODES FOR NUMBER PAD KEYS
		''
		'' VK_NUMPAD0		0x60 	Numeric keypad 0 key
		'' VK_NUMPAD1		0x61 	Numeric keypad 1 key
		'' VK_NUMPAD2		0x62 	Numeric keypad 2 key
		'' VK_NUMPAD3		0x63 	Numeric keypad 3 key
		'' VK_NUMPAD4		0x64 	Numeric keypad 4 key
		'' VK_NUMPAD5		0x65 	Numeric keypad 5 key
		'' VK_NUMPAD6		0x66 	Numeric keypad 6 key
		'' VK_NUMPAD7		0x67 	Numeric keypad 7 key
		'' VK_NUMPAD8		0x68 	Numeric keypad 8 key
		'' VK_NUMPAD9       0x69 	Numeric keypad 9 key
		'' VK_MULTIPLY      0x6A 	Multiply key
		'' VK_ADD           0x6B 	Add key
		'' VK_SEPARATOR     0x6C 	Separator key
		'' VK_SUBTRACT      0x6D 	Subtract key
		'' VK_DECIMAL       0x6E 	Decimal key
		'' VK_DIVIDE        0x6F 	Divide key
		'' 
		'' *******************************************
		'' VIRTUAL-KEY CODES FOR FUNCTION KEYS
		'' VK_F1	0x70	F1 key
		'' VK_F2	0x71	F2 key
		'' VK_F3	0x72	F3 key
		'' VK_F4	0x73	F4 key
		'' VK_F5	0x74	F5 key
		'' VK_F6	0x75	F6 key
		'' VK_F7	0x76	F7 key
		'' VK_F8	0x77	F8 key
		'' VK_F9	0x78	F9 key
		'' VK_F10	0x79	F10 key
		'' VK_F11	0x7A	F11 key
		'' VK_F12	0x7B	F12 key
		'' VK_F13	0x7C	F13 key
		'' VK_F14	0x7D	F14 key
		'' VK_F15	0x7E	F15 key
		'' VK_F16	0x7F	F16 key
		'' VK_F17	0x80	F17 key
		'' VK_F18	0x81	F18 key
		'' VK_F19	0x82	F19 key
		'' VK_F20	0x83	F20 key
		'' VK_F21	0x84	F21 key
		'' VK_F22	0x85	F22 key
		'' VK_F23	0x86	F23 key
		'' VK_F24	0x87	F24 key
		'' 
		'' *******************************************
		'' VIRTUAL-KEY CODES FOR LOCK KEYS
		''
		'' VK_NUMLOCK	0x90	NUM LOCK key
		'' VK_SCROLL	0x91	SCROLL LOCK key
		'' 
		'' ***************************************************
		'' VIRTUAL-KEY CODES FOR LEFT AND RIGHT SHIFT KEYS
		''
		'' VK_LSHIFT		0xA0 	Left SHIFT key
		'' VK_RSHIFT		0xA1 	Right SHIFT key
		'' 
		'' ***************************************************
		'' VIRTUAL-KEY CODES FOR LEFT AND RIGHT CONTROL KEYS
		'' VK_LCONTROL	0xA2	Left CONTROL key
		'' VK_RCONTROL	0xA3	Right CONTROL key
		'' 
	End Function

	''' <summary>
	''' Writes each character as its Asc code, zero-padded to three digits: "A" gives "065". This
	''' relies on every code fitting in three digits.
	''' </summary>
	Public Shared Function StringToCHR(ByVal str As String) As String

		Dim Position As Integer
		Dim res As String = ""

		For Position = 1 To Len(str)
			res = res & (Format(Asc(Mid(str, Position, 1)), "000"))
		Next

		Return res

	End Function

	''' <summary>
	''' Decodes three-digit groups back into characters or "(VK_...)" names, then turns the trailing
	''' flag character back into its marker. For example, "072009#" gives "H(VK_TAB)(ADDENTER)".
	''' </summary>
	Public Shared Function SetupWords(ByVal value As String) As String
		Dim valore As Integer
		Dim valoreStringa As String
		Dim specialKeys As String

		specialKeys = ""

		Dim i As Integer

		' A one-character value can only be a lone flag, so there are no digit groups to read.
		If Len(value) <> 1 Then
			For i = 1 To Len(value) Step 3
				' When the step lands on the last position, that single character is the flag and
				' not a group.
				If i = Len(value) And i <> 1 Then
					Exit For
				End If
				valore = Mid(value, i, 3)
				valoreStringa = AscToSpecial(valore)
				' An empty result means the code is not a listed key, so it is shown as the plain
				' character.
				If valoreStringa = "" Then
					specialKeys = specialKeys & Chr(valore)
				Else
					specialKeys = specialKeys & valoreStringa
				End If
			Next
		End If

		' A value of only three-digit groups carries no flag.
		If Len(value) Mod 3 <> 0 Then
			If Mid(value, Len(value), 1) = "#" Then
				specialKeys = specialKeys & "(ADDENTER)"
			End If
			If Mid(value, Len(value), 1) = "?" Then
				specialKeys = specialKeys & "(ASKCONFIRM)"
			End If
			If Mid(value, Len(value), 1) = "%" Then
				specialKeys = specialKeys & "(ADDNOENTER)"
			End If
		End If

		Return specialKeys
	End Function

	''' <summary>
	''' Returns an empty string for any code not listed here. Plain characters and key names share
	''' one number space, so a listed code always comes back as the key name even if it was typed as
	''' a character. A typed space (32) returns as "(VK_SPACE)". Re-encoding gives the same digits.
	''' </summary>
	Public Shared Function AscToSpecial(ByVal stringa As Integer) As String

		Dim val As String = ""

		Select Case stringa
			Case CInt("&h08")	'  08 	BACKSPACE key
				val = "(VK_BACK)"
			Case CInt("&h09")	'  09 	TAB key
				val = "(VK_TAB)"
			Case CInt("&h0D")	'  0D 	ENTER key
				val = "(VK_RETURN)"
			Case CInt("&h10")	'  10 	SHIFT key
				val = "(VK_SHIFT)"
			Case CInt("&h11")	'  11 	CTRL key
				val = "(VK_CONTROL)"
			Case CInt("&h12")	'  12 	ALT key
				val = "(VK_MENU)"
			Case CInt("&h13")	'  13 	PAUSE key
				val = "(VK_PAUSE)"
			Case CInt("&h14")	'  14 	CAPS LOCK key
				val = "(VK_CAPITAL)"
			Case CInt("&h1B")	'  1B 	ESC key
				val = "(VK_ESCAPE)"
			Case CInt("&h20")	'  20 	SPACEBAR
				val = "(VK_SPACE)"
			Case CInt("&h23")	'  23 	END key
				val = "(VK_END)"
			Case CInt("&h24")	'  24 	HOME key
				val = "(VK_HOME)"
			Case CInt("&h25")	'  25 	LEFT ARROW key
				val = "(VK_LEFT)"
			Case CInt("&h26")	'    26 	UP ARROW key
				val = "(VK_UP)"
			Case CInt("&h27")	'    27 	RIGHT ARROW key
				val = "(VK_RIGHT)"
			Case CInt("&h28")	'    28 	DOWN ARROW key
				val = "(VK_DOWN)"
			Case CInt("&h2A")	'    2A 	PRINT key
				val = "(VK_PRINT)"
			Case CInt("&h2C")	'    2C 	PRINT SCREEN key
				val = "(VK_SNAPSHOT)"
			Case CInt("&h2D")	'    2D 	INS key
				val = "(VK_INSERT)"
			Case CInt("&h2E")	'    2E 	DEL key
				val = "(VK_DELETE)"
			Case CInt("&h5B")	'    5B 	Left Windows logo key (Natural keyboard)
				val = "(VK_LWIN)"
			Case CInt("&h5C")	'    5C 	Right Windows logo key (Natural keyboard)
				val = "(VK_RWIN)"
			Case CInt("&h60")	'    60 	Numeric keypad 0 key
				val = "(VK_NUMPAD0)"
			Case CInt("&h61")	'    61 	Numeric keypad 1 key
				val = "(VK_NUMPAD1)"
			Case CInt("&h62")	'    62 	Numeric keypad 2 key
				val = "(VK_NUMPAD2)"
			Case CInt("&h63")	'    63 	Numeric keypad 3 key
				val = "(VK_NUMPAD3)"
			Case CInt("&h64")	'    64 	Numeric keypad 4 key
				val = "(VK_NUMPAD4)"
			Case CInt("&h65")	'    65 	Numeric keypad 5 key
				val = "(VK_NUMPAD5)"
			Case CInt("&h66")	'    66 	Numeric keypad 6 key
				val = "(VK_NUMPAD6)"
			Case CInt("&h67")	'    67 	Numeric keypad 7 key
				val = "(VK_NUMPAD7)"
			Case CInt("&h68")	'    68 	Numeric keypad 8 key
				val = "(VK_NUMPAD8)"
			Case CInt("&h69")	'    69 	Numeric keypad 9 key
				val = "(VK_NUMPAD9)"
			Case CInt("&h6A")	'    6A 	Multiply key
				val = "(VK_MULTIPLY)"
			Case CInt("&h6B")	'    6B 	Add key
				val = "(VK_ADD)"
			Case CInt("&h6C")	'    6C 	Separator key
				val = "(VK_SEPARATOR)"
			Case CInt("&h6D")	'    6D 	Subtract key
				val = "(VK_SUBTRACT)"
			Case CInt("&h6E")	'    6E 	Decimal key
				val = "(VK_DECIMAL)"
			Case CInt("&h6F")	'    6F 	Divide key
				val = "(VK_DIVIDE)"
			Case CInt("&h70")	'    70 	F1 key
				val = "(VK_F1)"
			Case CInt("&h71")	'    71 	F2 key
				val = "(VK_F2)"
			Case CInt("&h72")	'    72 	F3 key
				val = "(VK_F3)"
			Case CInt("&h73")	'    73 	F4 key
				val = "(VK_F4)"
			Case CInt("&h74")	'    74 	F5 key
				val = "(VK_F5)"
			Case CInt("&h75")	'    75 	F6 key
				val = "(VK_F6)"
			Case CInt("&h76")	'    76 	F7 key
				val = "(VK_F7)"
			Case CInt("&h77")	'    77 	F8 key
				val = "(VK_F8)"
			Case CInt("&h78")	'    78 	F9 key
				val = "(VK_F9)"
			Case CInt("&h79")	'    79 	F10 key
				val = "(VK_F10)"
			Case CInt("&h7A")	'    7A 	F11 key
				val = "(VK_F11)"
			Case CInt("&h7B")	'    7B 	F12 key
				val = "(VK_F12)"
			Case CInt("&h7C") To CInt("&h87")	'    7C-87 	F13 to F24 keys
				val = "(VK_F" & (stringa - CInt("&h6F")) & ")"
			Case CInt("&h90")	'    90 	NUM LOCK key
				val = "(VK_NUMLOCK)"
			Case CInt("&h91")	'    91 	SCROLL LOCK key
				val = "(VK_SCROLL)"
			Case CInt("&hA0")	'    A0 	Left SHIFT key
				val = "(VK_LSHIFT)"
			Case CInt("&hA1")	'    A1 	Right SHIFT key
				val = "(VK_RSHIFT)"
			Case CInt("&hA2")	'    A2 	Left CONTROL key
				val = "(VK_LCONTROL)"
			Case CInt("&hA3")	'    A3 	Right CONTROL key
				val = "(VK_RCONTROL)"
			Case CInt("&hA4")	'    A4 	Left ALT key
				val = "(VK_LMENU)"
			Case CInt("&hA5")	'    A5 	Right ALT key
				val = "(VK_RMENU)"
		End Select

		Return val

	End Function

End Class
