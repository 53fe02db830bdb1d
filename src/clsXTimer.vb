''' <summary>
''' Measures elapsed time in milliseconds with the Windows high-resolution performance counter. The
''' constructor reads the counter frequency once. Calibrate stores the cost of two back-to-back
''' counter reads, which RunTime subtracts. Each measurement is StartTimer followed by either
''' StopTimer, which shows the result in a message box, or Stop_nd_GetTime, which returns it as
''' text.
''' </summary>
Friend Class clsXTimer
	Private Structure LARGE_INTEGER
		Dim lowpart As Integer
		Dim highpart As Integer
	End Structure
	Private m_liStart As LARGE_INTEGER
	Private m_liEnd As LARGE_INTEGER
	Private m_liFreq As LARGE_INTEGER
	Private m_dblCalibr As Double
	
	Private Declare Function QueryPerformanceCounter Lib "kernel32" (ByRef lpPerformanceCount As LARGE_INTEGER) As Integer
	Private Declare Function QueryPerformanceFrequency Lib "kernel32" (ByRef lpFrequency As LARGE_INTEGER) As Integer
	
	Private Sub CODFORCOPY_PAST()
		Dim x As New clsXTimer
		
		x.Calibrate()
		x.StartTimer()
		x.StopTimer()
		
	End Sub
	
	Public ReadOnly Property RunTime() As Object
		Get
			' Converts counter ticks to milliseconds and subtracts the calibration offset. For
			' example, 3000000 ticks at a frequency of 10000000 gives 300 ms.
			RunTime = Math.Abs((Calibr(m_liEnd) - Calibr(m_liStart)) / Calibr(m_liFreq) * 1000 - m_dblCalibr)
			If RunTime < 0 Then
				RunTime = 0
			End If
		End Get
	End Property
	
	Public Sub Calibrate()
		QueryPerformanceCounter(m_liStart)
		QueryPerformanceCounter(m_liEnd)
		m_dblCalibr = (Calibr(m_liEnd) - Calibr(m_liStart)) / Calibr(m_liFreq) * 1000
	End Sub
	
	Public Sub StartTimer()
		QueryPerformanceCounter(m_liStart)
	End Sub
	
	Public Sub StopTimer()
		QueryPerformanceCounter(m_liEnd)
		MsgBox("Verstichene Zeit=" & Format(RunTime, "0.00 ms"))
	End Sub
	
	Public Function Stop_nd_GetTime() As String
		QueryPerformanceCounter(m_liEnd)
		Stop_nd_GetTime = Format(RunTime, "0.00 ms")
	End Function
	
	Private Function Calibr(ByRef liX As LARGE_INTEGER) As Double
		' Rebuilds the 64-bit count as a Double, with the low word masked to its unsigned value.
		' For example, lowpart -1 and highpart 1 give 4294967295 + 4294967296.
		Calibr = (liX.lowpart And &HFFFFFFFFL) + liX.highpart * 4294967296.0#
	End Function
	
	Private Sub Class_Initialize_Renamed()
		QueryPerformanceFrequency(m_liFreq)
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
