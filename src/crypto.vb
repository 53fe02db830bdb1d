Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Module Crypto
	
	Function EncryptText(ByVal strText As String, ByVal strPwd As String)
		' Anhand eines Passwortes wird der Klartext verschlüsselt.
		' ----------------------------------------------------------
		Dim i, j As Integer
		Dim strBuff As String
		
		' Passwort muß in Großbuchstaben umgewandelt werden.
		' --------------------------------------------------
		strPwd = VB.UCase(strPwd)
		
		' Klartext Verschlüsseln.
		' ------------------------------------------------------------------------------
		If Len(strPwd) Then
			For i = 1 To Len(strText)
				j = Asc(Mid(strText, i, 1))
				j = j + Asc(Mid(strPwd, (i Mod Len(strPwd)) + 1, 1))
				strBuff = strBuff & Chr(j And 255)
			Next 
		Else
			strBuff = strText
		End If
		
		' Den verschlüsselten Text zurückgeben.
		' -------------------------------------
		EncryptText = strBuff
		
	End Function
	
	Function DecryptText(ByVal strText As String, ByVal strPwd As String)
		' Anhand eines Passwortes wird der Klartext entschlüsselt.
		' --------------------------------------------------------
		Dim i, j As Integer
		Dim strBuff As String
		
		' Passwort muß in Großbuchstaben umgewandelt werden.
		' --------------------------------------------------
		strPwd = VB.UCase(strPwd)
		
		' Klartext entschlüsseln.
		' ----------------------------------------------------------------------
		If Len(strPwd) Then
			For i = 1 To Len(strText)
				j = Asc(Mid(strText, i, 1))
				j = j - Asc(Mid(strPwd, (i Mod Len(strPwd)) + 1, 1))
				strBuff = strBuff & Chr(j And 255)
			Next 
		Else
			strBuff = strText
		End If
		
		' Den entschlüsselten Text zurückgeben.
		' -------------------------------------
		DecryptText = strBuff
		
	End Function
	
End Module
