namespace Tordezo.AdminTool
{
	// <summary>
	/// Represents the entry point class for the
	/// management tool
	/// </summary>
	class Program
	{
		// <summary>
		/// Entry point for the mangement tool
		/// </summary>
		static int Main(string[] args)
		{
			//first check the arguments
			TordezoActions action = new TordezoActions();
			// Minus fifteen keeps a syntax error distinct from the one, zero and minus one that
			// ExecuteAction returns.
			if(!action.CheckCommandLineArgs(args))
				return -15;
			return action.ExecuteAction();
		}
	}
}
