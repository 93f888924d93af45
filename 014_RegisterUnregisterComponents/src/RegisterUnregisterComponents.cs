/*
 * Registers or unregisters the COM servers and .NET assemblies found under one or more folder
 * trees, driven by command-line switches. Main validates the switches through
 * CheckCommandLineArgs, which fills the mode, verbosity and path fields, and only then calls
 * StartProcess. StartProcess walks each folder recursively, and every file with a listed extension
 * is passed to both the COM handler and the GAC handler for the current mode. Each handler checks
 * the extension or a marker file itself, then launches a system or framework tool through
 * ExecuteProcess.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace RegisterUnregisterComponents
{
	class Program
	{
		static void Main( string[] args )
		{
			RegisterUnregisterComponents rucObj = new RegisterUnregisterComponents();

			// On any rejected switch or an empty path, the usage text is shown in a message box
			// and nothing is processed.
			if(!(rucObj.CheckCommandLineArgs(args)))
			{
				MessageBox.Show( "Invalid Params: "  + String.Concat(args) +"\n" + 
					"Syntax: RegisterUnregisterComponents [-r/-u (-r is set by default if none is specified)] [-v] -pPath\n" +
					"Example to unregister Tordezo: RegisterUnregisterComponents -u -v -p\"C:\\Program Files\\Tordezo Technologies, Inc\\Tordezo Accounting 11\"\n" + 
					" Options:\n " + 
					"         -r       Register\n" +
					"         -u       Unregister\n" +
					"         -v       Verbose mode (default to false: no output)\n" + 
					"         -pPath   Path containing the files to register/unregister",
					"RegisterUnregister" );

				return;
			}

			rucObj.StartProcess();
		}
	}

	class RegisterUnregisterComponents
	{
		[DllImport ( "kernel32.dll" )]
		public static extern IntPtr LoadLibrary( string librayName );
		
		[DllImport ( "kernel32.dll" )]
		public static extern IntPtr GetProcAddress( IntPtr hwnd,
			string procedureName );
		
		[DllImport ( "kernel32.dll" )]
		public static extern bool FreeLibrary( IntPtr hwnd );

		private bool _bVerbose = false;
		
		/// <summary>
		/// True registers and false unregisters; it stays true unless -u is given, so registering
		/// is the default.
		/// </summary>
		private bool _bInstall = true;
		/// <summary>
		/// Holds one or more folders separated by ';', taken from the text after -p.
		/// </summary>
		private string _installationPaths = String.Empty;

		/// <summary>
		/// The order sets the processing order inside each folder: all .dll files first and .exe
		/// files last.
		/// </summary>
		private string[] _extensions = { "dll", "ocx", "gac", "register", "exe" };

		public RegisterUnregisterComponents()
		{
		}

		public void StartProcess()
		{
			String[] paths = null;
			// For example "-pC:\A;D:\B" gives two folders, and each is processed or reported on
			// its own.
			paths = _installationPaths.Split(new char[]{';'});
			for(int i=0; i<paths.Length; i++)
			{
				if(Directory.Exists(paths[i]))
				{
					if(ProcessFolder(new DirectoryInfo(paths[i])))
					{
						DisplayMessage("Folder Completed");
					}
				}
				else
				{
					DisplayMessage("Folder '" + paths[i] + "' could not be found");
				}
			}
		}

		private bool ProcessFolder(DirectoryInfo folder)
		{
			return ProcessFolder(folder, false);
		}

		private bool ProcessFolder(DirectoryInfo folder, bool isSubFolder)
		{
			FileInfo aFile = null;
			#region Process Root folder files

			// Every matched file goes through both handlers of the current mode; each handler
			// ignores the extensions it does not deal with.
			foreach(string ext in _extensions)
			{
				FileInfo[] files = folder.GetFiles("*." + ext);

				if(files.Length > 0)
				{
					for(int i =0; i < files.Length; i++)
					{
						aFile = files[i];
						if(_bInstall)
						{
							RegisterCOMServer(aFile);
							InstallInGAC(aFile);
						}
						else
						{
							UnregisterCOMServer(aFile);
							RemoveFromGAC(aFile);
						}
					}
				}
			}
			#endregion

			#region Process SubFolders
			foreach(DirectoryInfo subFolder in folder.GetDirectories())
			{

				// A subfolder is also skipped when a sibling folder named "<subfolder>.ignore"
				// exists next to it.
				if((subFolder.Attributes & FileAttributes.Hidden) != FileAttributes.Hidden) // Don't process hidden folders
				{
					if(!(Directory.Exists(subFolder.FullName+ ".ignore")))
					{
						// The recursion returns false only if a deeper call does, and it never
						// returns false itself, so a walk reaches the final return true unless an
						// exception escapes.
						if(!(ProcessFolder(subFolder)))
						{
							return false;
						}
					}
				}
			}
			#endregion

			return true;
		}


		private void ExecuteRegFile(FileInfo file)
		{
			// /s makes regedit import the .reg file without prompting.
			if (ExecuteProcess("regedit.exe", "/s \"" + file.FullName + "\""))
			{
				DisplayMessage("Executed '" + file.FullName + "'");
			}
			else
			{
				DisplayMessage("Error - '" + file.FullName + "' Execution failled");
			}
		}
		private void RegisterCOMServer(FileInfo file)
		{
			// A native COM server exporting DllRegisterServer goes to regsvr32; other files fall
			// through to the managed-assembly and marker-file checks.
			if (IsCOMServer(file))
			{
				if (ExecuteProcess("regsvr32.exe", "-s \"" + file.FullName + "\""))
				{
					DisplayMessage("Registered COM '" + file.FullName + "'");
				}
				else
				{
					DisplayMessage("Error - '" + file.FullName + "' Registration failled");
				}
			}
			else
			{
				if(String.Compare(file.Extension,".dll",true) == 0)
				{
					// if the assembly has been registered for COM interop then re-register it with
					// COM interop support, otherwise dont install it

					if(File.Exists(file.FullName.Substring(0, file.FullName.Length -4) + ".tlb"))
					{
						// regasm is taken from the running framework's directory, and /codebase
						// records the assembly's file path in the registration.
						if (ExecuteProcess(RuntimeEnvironment.GetRuntimeDirectory()
							+ "regasm.exe", "\"" + file.FullName + "\" /codebase /nologo /s"))
						{
							DisplayMessage("Registered '" + file.FullName + "'");
						}
						else
						{
							DisplayMessage("Error - '" + file.FullName + "' Registration failled");
						}
					}
				}
				else if(String.Compare(file.Extension, ".register",true) == 0)
				{
					// A marker "Foo.exe.register" becomes "Foo.exe", which is started with
					// /regserver only when that executable exists.
					string executableName = file.FullName.Substring(0, file.FullName.Length - ".register".Length);
					if(File.Exists(executableName))
					{
						if(ExecuteProcess("\"" + executableName + "\"", "/regserver"))
						{
							DisplayMessage("Registered '" + executableName + "'");
						}
						else
						{
							DisplayMessage("Error - '" + executableName + "' Registration failled");
						}
					}
				}
			}
		}

		private void InstallInGAC(FileInfo file)
		{
			string filePath = null;

			if (String.Compare(file.Extension, ".gac",true) == 0)
			{
				// Dropping the four characters of ".gac" turns "Foo.dll.gac" into "Foo.dll"; only
				// a .dll that exists is installed.
				filePath = file.FullName.Substring(0, file.FullName.Length - 4);
				if(String.Compare(filePath.Substring(filePath.Length - 3), "dll",true) == 0
					&& File.Exists(filePath))
				{
					// /if installs the assembly even if a copy is already in the GAC.
					if(
						ExecuteProcess(RuntimeEnvironment.GetRuntimeDirectory() + "gacutil.exe", 
						"/nologo /if \"" + filePath +"\"")) 
					{
						DisplayMessage("Installed '" + filePath + "'");
					}
					else
					{
						DisplayMessage("Error - '" + filePath + "' Installation failled");
					}
				}
			}
		}

		private void UnregisterCOMServer(FileInfo file)
		{
			if(IsCOMServer(file))
			{
				// Adding -u makes regsvr32 call the server's unregistration entry point.
				if (ExecuteProcess("regsvr32.exe", "-s -u \"" + file.FullName + "\""))
				{
					DisplayMessage("Unregistered COM '" + file.FullName + "'");
				}
				else
				{
					DisplayMessage("Error - '" + file.FullName + "' Unregistration failled");
				}
			}
			else
			{
				if(String.Compare(file.Extension,".dll",true) == 0)
				{
					if(File.Exists(file.FullName.Substring(0, file.FullName.Length -4) + ".tlb"))
					{
						if (ExecuteProcess(RuntimeEnvironment.GetRuntimeDirectory()
							+ "regasm.exe", "\"" + file.FullName + "\" /u /nologo /s"))
						{
							DisplayMessage("Unregistered '" + file.FullName + "'");
						}
						else
						{
							DisplayMessage("Error - '" + file.FullName + "' Unregistration failled");
						}
					}
				}
				else if(String.Compare(file.Extension, ".exe",true) == 0)
				{
					// Unregistration mirrors the marker rule from the other side: an .exe is asked
					// to unregister only if "<name>.exe.register" exists.
					if(File.Exists(file.FullName + ".register"))
					{
						if(ExecuteProcess(file.FullName, "/unregserver"))
						{
							DisplayMessage("Unregistered '" + file.FullName + "'");
						}
						else
						{
							DisplayMessage("Error - '" + file.FullName + "' Unregistration failled");
						}
					}
				}

			}
		}

		private void RemoveFromGAC(FileInfo file)
		{
			string filePath = null;
			string fileName = null;

			if (String.Compare(file.Extension, ".gac",true) == 0)
			{
				filePath = file.FullName.Substring(0, file.FullName.Length - 4);
				if(String.Compare(filePath.Substring(filePath.Length - 3), "dll",true) == 0
					&& File.Exists(filePath))
				{
					// gacutil /u expects an assembly name, so eight characters, the length of
					// ".dll.gac", are removed: "Foo.dll.gac" gives "Foo".
					fileName = file.Name.Substring(0, file.Name.Length - 8); 
					 
					if (ExecuteProcess(RuntimeEnvironment.GetRuntimeDirectory() + "gacutil.exe", "/nologo /u \"" + 
						fileName + "\""))
						{
						DisplayMessage("Removed '" + fileName + "'");
					}
					else
					{
						DisplayMessage("Error - '" + fileName + "' Remove failled");
					}
				}
			}
		}

		private bool IsCOMServer(FileInfo file)
		{
			bool isCOMServer = false;
			// The extension filter and the single excluded file name are checked before the file
			// is loaded into this process.
			if (ValidCOMExtension(file.Extension) && IgnoreFile(file) == false)
			{

				IntPtr hworkingDll = IntPtr.Zero;
				try { hworkingDll = LoadLibrary(file.FullName); }
				catch (TypeLoadException) { } // no kernel32 LoadLibrary here (Mono): the library cannot be loaded
				if (hworkingDll != IntPtr.Zero)
				{
					// A DllRegisterServer export is what marks the file as self-registering; the
					// library is freed immediately after the check.
					isCOMServer = (GetProcAddress(hworkingDll, "DllRegisterServer") != IntPtr.Zero);
					FreeLibrary(hworkingDll);
				}
			}
			return isCOMServer;
		}

		private bool ValidCOMExtension(string fileExt)
		{
			// All comparisons ignore case, so ".DLL" and ".Ocx" both match.
			return ( (String.Compare(fileExt, ".ocx",true) == 0) || 
				(String.Compare(fileExt, ".dll",true) == 0) || 
				(String.Compare(fileExt, ".exe",true) == 0) );
		}

		private bool IgnoreFile(FileInfo file)
		{
			return (String.Compare(file.Name, "DynaErrorAgentUtil.dll",true) == 0);
		}

		public bool CheckCommandLineArgs(String[] args)
		{
			// Switches are read left to right, so a later -r or -u overrides an earlier one, and a
			// later -p replaces the path.
			for(int i=0; i< args.GetLength(0); i++)
			{
				if (args[i][0] != '-')
				{
					return false;
				}
				switch (args[i][1])
				{
					case 'r':
						_bInstall = true;
						break;
					case 'u':
						_bInstall = false;
						break;
					case 'p':
						_installationPaths = args[i].Substring(2);
						break;
					case 'v':
						_bVerbose = true;
						break;
					default:
						return false;
				}
			}

			// The switches are accepted only if a -p switch supplied a non-empty path; -r, -u and
			// -v are optional.
			return (_installationPaths != String.Empty);
		}
		private bool ExecuteProcess(string command, string arguments)
		{
			Process process = new Process();
			ProcessStartInfo startInfo = new ProcessStartInfo( command, arguments );

			startInfo.CreateNoWindow = true;
			startInfo.WindowStyle = ProcessWindowStyle.Hidden;

			process.StartInfo = startInfo;
			// Start only launches the tool and does not wait for it, so true means it started, not
			// that registration succeeded, and several tools may run at the same time.
			try { return process.Start(); }
			catch (System.ComponentModel.Win32Exception) { return false; } // the tool is not on this machine: not launched
		}

		private void DisplayMessage(string message)
		{
			// Without -v every success and error message is discarded.
			if(_bVerbose)
			{
				Console.WriteLine(message);
			}
		}
	}
}
