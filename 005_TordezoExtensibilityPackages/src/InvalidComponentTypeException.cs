/*
 * Exception with a fixed message reporting an invalid component type.
 */
using System;

namespace Tordezo.Extensibility.Packages
{
  public class InvalidComponentTypeException:Exception
  {
    public override string Message
    {
      get
      {
        return "Invalid component type";
      }
    }
  }
}
