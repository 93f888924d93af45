using System;
namespace Tordezo.AdminTool
{
	// <summary>
	/// Represents a class that is used for executing Tordezo Actions
	/// </summary>
	class TordezoActions
	{
		#region Private Members
		private string _strAction = string.Empty;
		private System.Collections.Generic.List<string> _strParams = new System.Collections.Generic.List<string>();
		#endregion
		// <summary>
		/// The class constructor
		/// </summary>
		public TordezoActions()
		{
		}
		// <summary>
		/// Checks the app commandline arguments for syntax errors
		/// </summary>
		/// <param name="args">The app commandline arguments</param>
		/// <returns>True when syntax is correct,false otherwise</returns>
		public bool CheckCommandLineArgs(string[] args)
		{
			int nCountArgs = 0;
			// An empty argument list passes the check; the action then stays empty and
			// ExecuteAction reports zero.
			while(nCountArgs < args.GetLength(0))
			{
				//all arguments must start with '-'
				if(args[nCountArgs].Length < 2 || args[nCountArgs][0] != '-')
				{
					return false;
				}
				//second char is the argument descriptor 'r' / 'p'
				char chArg = args[nCountArgs][1];
				switch (chArg)
				{
					case 'r':	//specifies the action to excecute
						// A later -r replaces an earlier one; only the last action given is run.
						_strAction = args[nCountArgs].Substring(2);
						break;
					case 'p':	//specifies an app parameter
						// Parameters are read by position in ExecuteAction, so their command-line
						// order matters.
						_strParams.Add(args[nCountArgs].Substring(2));
						break;
					default:
						return false;
				}
				nCountArgs++;
			}
			return true;
		}
		// <summary>
		/// Executes an action
		/// </summary>
		/// <returns>One(1) if OK, zero(0) for an unknown action, minus one(-1) otherwise</returns>
		public int ExecuteAction()
		{
			// Stays at minus one whenever a step throws, so an exception, a missing parameter or
			// an unmet service state all report minus one.
			int nRetVal = -1;
			try
			{
				DynaRegistry.CRegistry Reg = new DynaRegistry.CRegistry();
				RalleRix.CUtils info = new RalleRix.CUtils();
				#region RegisterOfficeAddin
				if (_strAction == "RegisterOfficeAddin")
				{
					//check the key existance first
					Microsoft.Win32.RegistryKey regkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(_strParams[0]);
					if (regkey != null)
					{
						regkey.Close();
						// The existing key tree is removed first so values from an earlier
						// registration do not remain alongside the new ones.
						Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree(_strParams[0]);
					}
					Reg.SaveCustomSetting(
						DynaRegistry.RegistryRootEnum.eLOCAL_MACHINE, 
						_strParams[0],
						_strParams[1],
						_strParams[2]);

					// The value of parameter two is written again under the name given as
					// parameter three.
					Reg.SaveCustomSetting(
						DynaRegistry.RegistryRootEnum.eLOCAL_MACHINE, 
						_strParams[0],
						_strParams[3],
						_strParams[2]);

					// Parameter five must parse as a 32-bit integer; otherwise Convert throws and
					// the action reports minus one.
					Reg.SaveCustomDWordSetting(
						DynaRegistry.RegistryRootEnum.eLOCAL_MACHINE, 
						_strParams[0],
						_strParams[4],
						Convert.ToInt32(_strParams[5]));
					nRetVal = 1;
				}
				#endregion
				#region UnregisterOfficeAddin
				else if (_strAction == "UnregisterOfficeAddin")
				{
					Reg.DeleteCustomSetting(DynaRegistry.RegistryRootEnum.eLOCAL_MACHINE, _strParams[0] , "");
					nRetVal = 1;
				}
				#endregion
				#region StartService
				else if(_strAction == "StartService")
				{
					bool bConnected = false;
					Tordezo.Windows.Services.Manager.ServiceManager service = new Tordezo.Windows.Services.Manager.ServiceManager();
					if(service.Connect(_strParams[0],_strParams[1]))
					{
						// A service that is already running is left alone and the action reports
						// minus one.
						if(service.IsStopped())
						{
							// Success depends on the flag returned by reference, not on the call
							// returning normally.
							service.StartService(true, ref bConnected);
							if(bConnected)
								nRetVal = 1;
						}
						else
						{
							//service is already running
						}
					}
					else
					{
						//unable to connect to service(maybe not installed)
					}
				}
				#endregion
				#region StopService
				else if(_strAction == "StopService")
				{
					bool bConnected = false;
					Tordezo.Windows.Services.Manager.ServiceManager service = new Tordezo.Windows.Services.Manager.ServiceManager();
					if(service.Connect(_strParams[0],_strParams[1]))
					{
						if(service.IsRunning())
						{
							service.StopService(true, ref bConnected);
							if(bConnected)
								nRetVal = 1;
						}
						else
						{
							//service is already stopped
						}
					}
					else
					{
						//unable to connect to service (maybe not installed)
					}
				}
				#endregion
				#region ReinstallService
				else if (_strAction == "ReinstallService")
				{
					// Uninstall runs before install so the reinstall starts from a removed state.
					info.UninstallAutomationManager();
					info.InstallAutomationManager();
					nRetVal = 1;
				}
				#endregion
				else
				{
					// Zero marks an unknown action, including none given.
					nRetVal = 0;
				}
			}
			catch(Exception err)
			{
				System.Diagnostics.Debug.WriteLine(err.Message);
			}
			return nRetVal;
		}
	}
}
