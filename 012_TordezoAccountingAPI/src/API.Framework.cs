using Application = Tordezo.Foundation.Application;

namespace Tordezo.Accounting.API
{
    public partial class API
    {
        /// <summary>
        /// Starts the framework for a caller with no window of its own (hWnd 0) on the
        /// configuration of ConfigPath, as the ERP starts it on its working folder.
        /// </summary>
        bool InitializeFramework(int hWnd)
        {
            if (!Application.InitFramework())
                return false;
            Application.MainFormhWnd = hWnd;
            return Application.LoadConfig(_configPath);
        }
    }
}
