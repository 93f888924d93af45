' Installs a Windows service by running the runtime's installutil tool on an executable in this
' program's own folder, unless a service with the given name already exists. Main checks the
' registered services first and calls InstallService only when none matches.
Imports Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.ServiceProcess
Imports System.Runtime.InteropServices
Imports System.Diagnostics
Imports System.Reflection
Public Class Installer
	<STAThread()> _
	Public Shared Sub Main()
		Dim scServices As ServiceController() = ServiceController.GetServices
		Dim scTmp As ServiceController
		For Each scTmp In scServices
			If scTmp.ServiceName = "Tordezo Automation Manager" Then
				Return
			End If
		Next scTmp
		InstallService()
	End Sub

	Private Shared Sub InstallService()
		' installutil is taken from the running runtime's directory.
		Dim installutil As String = Path.Combine(RuntimeEnvironment.GetRuntimeDirectory(), "installutil.exe")
		Dim assemblyDir As String = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location)
		Dim assemblyPath As String = Path.Combine(assemblyDir, "Tordezo.Automation.Manager.exe")
		' The /i switch installs, and the log is written beside the executable.
		Dim psi As ProcessStartInfo = New ProcessStartInfo(installutil, String.Format("/i /logfile=""{0}"" ""{1}""", Path.Combine(assemblyDir, "Tordezo.Automation.Manager.Install.log"), assemblyPath))
		psi.WindowStyle = ProcessWindowStyle.Hidden
		Dim p As Process = New Process
		p.StartInfo = psi
		If p.Start Then
			' Blocks until installutil finishes, so Main returns only after installation ends.
			p.WaitForExit()
			p.Close()
		End If
	End Sub
End Class
