/*
 * Exception with a fixed message saying an action does not suit a component type.
 */
using System;

namespace Tordezo.Extensibility.Packages
{
  public class InvalidComponentTypeActionException: Exception
  {
    public override string Message
    {
      get
      {
        return "Invalid action for this component type";
      }
    }
  }
}
