// Framework stand-in: the add-on utilities of the suite's core (RalleRix.CAddonUtils): the add-on
// classes created by class name.
using System;

namespace Tordezo.Stubs.Framework
{
    public class CAddonUtilsClass : RalleRix.CAddonUtils
    {
        public object CreateObject(string Class)
        {
            Type type = ClassFactory.Find(Class);
            return type == null ? null : Activator.CreateInstance(type);
        }

        #region Declared by the interfaces, not called: they throw
        #endregion
    }
}
