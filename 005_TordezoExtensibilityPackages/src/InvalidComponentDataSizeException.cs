/*
 * Exception that records a component data size and the maximum it went over; both values can be
 * changed after construction.
 */
using System;

namespace Tordezo.Extensibility.Packages
{
  public class InvalidComponentDataSizeException : Exception
  {
    private int _size                                             = 0;
    private int _maxSize                                          = 0;

    public InvalidComponentDataSizeException(int size, int maxSize)
    {
      _size                                                       = size;
      _maxSize                                                    = maxSize;
    }

    public int Size
    {
      get
      {
        return _size;
      }

      set
      {
        _size                                                     = value;
      }
    }

    public int MaxSize
    {
      get
      {
        return _maxSize;
      }

      set
      {
        _maxSize                                                  = value;
      }
    }

    /// <summary>
    /// The message text is fixed and includes neither number, so a handler that needs them must
    /// read Size and MaxSize.
    /// </summary>
    public override string Message
    {
      get
      {
        return "Component data size is greater than the allowed size";
      }
    }
  }
}
