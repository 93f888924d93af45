// Framework stand-in: RalleRix.CAppObject, the entry object of the suite's COM core. Every
// CAppObject of the process hands out the same CApplication, as the COM singleton did.
namespace RalleRix
{
    public class CAppObjectClass : CAppObject
    {
        static CApplication _application;

        public CApplication Application
        {
            get
            {
                if (_application == null)
                    _application = new Tordezo.Stubs.Framework.CApplicationClass();
                return _application;
            }
            set { _application = value; }
        }

        #region Declared by the interfaces, not called: they throw
        #endregion
    }
}
