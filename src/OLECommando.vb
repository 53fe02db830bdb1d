' Declares the command-status structures and the IOleCommandTarget COM interface so managed code
' can ask a COM object which commands it supports and then run them.
Imports System.Runtime.InteropServices

<StructLayout(LayoutKind.Sequential)> _
Public Structure OLECMD
	Public cmdID As UInt32
	Public cmdf As UInt32
End Structure


<StructLayout(LayoutKind.Sequential)> _
Public Structure OLECMDTEXT
	Public cmdtextf As UInt32
	Public cwActual As UInt32
	Public cwBuf As UInt32
	''' <summary>
	''' Holds only the first character of the text buffer; sequential layout keeps the field order
	''' that marshalling relies on.
	''' </summary>
	Public rgwz As Char
End Structure

<ComImportAttribute(), _
 GuidAttribute("b722bccb-4e68-101b-a2bc-00aa00404770"), _
 InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIUnknown)> _
 Public Interface IOleCommandTarget
	Sub QueryStatus(ByRef pguidCmdGroup As Guid, _
	   ByVal cCmds As UInt32, _
	   <MarshalAs(UnmanagedType.LPArray, SizeParamIndex:=1)> ByVal prgCmds As OLECMD, _
	   ByRef pCmdText As OLECMDTEXT)

	Sub Exec(ByRef pguidCmdGroup As Guid, _
		 ByVal nCmdId As UInt32, _
		 ByVal nCmdExecOpt As UInt32, _
		 ByRef pvaIn As Object, _
		 ByRef pvaOut As Object)
End Interface
