/*
 * Receives the IRichEditEvents callbacks from a COM source and forwards each one to the .NET
 * delegate stored for it. Each method checks only its own delegate field and returns without
 * effect when that field is null, so a helper reacts only to the events whose slot has been set.
 * The cookie field holds the value returned when the helper is advised on a connection point.
 */
using System.Runtime.InteropServices;

namespace arpro2
{
	/// <summary>
	/// ClassInterfaceType.None exposes only the implemented event interface to COM, with no
	/// generated class interface; FHidden marks the type hidden in the type library.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class IRichEditEvents_SinkHelper : arpro2.IRichEditEvents
	{
		/// <summary>
		/// One delegate per callback; null means no handler, and the matching method then does
		/// nothing.
		/// </summary>
		public arpro2.IRichEditEvents_ChangeEventHandler m_ChangeDelegate ;
       	public arpro2.IRichEditEvents_ClickEventHandler m_ClickDelegate ;
       	public arpro2.IRichEditEvents_DblClickEventHandler m_DblClickDelegate ;
       	public arpro2.IRichEditEvents_KeyDownEventHandler m_KeyDownDelegate ;
       	public arpro2.IRichEditEvents_KeyUpEventHandler m_KeyUpDelegate ;
       	public arpro2.IRichEditEvents_KeyPressEventHandler m_KeyPressDelegate ;
       	public arpro2.IRichEditEvents_MouseDownEventHandler m_MouseDownDelegate ;
       	public arpro2.IRichEditEvents_MouseMoveEventHandler m_MouseMoveDelegate ;
       	public arpro2.IRichEditEvents_MouseUpEventHandler m_MouseUpDelegate ;
       	public arpro2.IRichEditEvents_SelChangeEventHandler m_SelChangeDelegate ;
       	public arpro2.IRichEditEvents_ErrorEventHandler m_ErrorDelegate ;
       	public arpro2.IRichEditEvents_FormatChangeEventHandler m_FormatChangeDelegate ;

		/// <summary>
		/// Advise cookie, kept so the subscription can later be undone with Unadvise; it is 0 until
		/// set.
		/// </summary>
		public int m_dwCookie ;
       	#region "IRichEditEvents Members"

       	public void Change()
       	{
           if (m_ChangeDelegate != null)
           {
               m_ChangeDelegate();
           }

       	}

       	public void Click()
       	{
           if (m_ClickDelegate != null)
           {
               m_ClickDelegate();
           }

       	}

       	public void DblClick()
       	{
           if (m_DblClickDelegate != null)
           {
               m_DblClickDelegate();
           }

       	}

       	/// <summary>
       	/// The first argument is passed by ref, so a value the handler assigns to it goes back to
       	/// the COM caller.
       	/// </summary>
       	public void KeyDown(ref short param0, short param1)
       	{
           if (m_KeyDownDelegate != null)
           {
               m_KeyDownDelegate(ref param0, param1);
           }

       	}

       	public void KeyUp(ref short param0, short param1)
       	{
           if (m_KeyUpDelegate != null)
           {
               m_KeyUpDelegate(ref param0, param1);
           }

       	}

       	/// <summary>
       	/// By-ref pass-through here too: the handler can replace the value the COM source sees.
       	/// </summary>
       	public void KeyPress(ref short param0)
       	{
           if (m_KeyPressDelegate != null)
           {
               m_KeyPressDelegate(ref param0);
           }

       	}

       	/// <summary>
       	/// Arguments are passed through unchanged; the helper neither reads nor converts them.
       	/// </summary>
       	public void MouseDown(short param0, short param1, int param2, int param3)
       	{
           if (m_MouseDownDelegate != null)
           {
               m_MouseDownDelegate(param0, param1, param2, param3);
           }

       	}

       	public void MouseMove(short param0, short param1, int param2, int param3)
       	{
           if (m_MouseMoveDelegate != null)
           {
               m_MouseMoveDelegate(param0, param1, param2, param3);
           }

       	}

       	public void MouseUp(short param0, short param1, int param2, int param3)
       	{
           if (m_MouseUpDelegate != null)
           {
               m_MouseUpDelegate(param0, param1, param2, param3);
           }

       	}

       	public void SelChange()
       	{
           if (m_SelChangeDelegate != null)
           {
               m_SelChangeDelegate();
           }

       	}

       	/// <summary>
       	/// Strings and the ReturnString and ReturnBool objects go straight to the handler.
       	/// </summary>
       	public void Error(short param0, arpro2.ReturnString param1, int param2, string param3, string param4, int param5, arpro2.ReturnBool param6)
       	{
           if (m_ErrorDelegate != null)
           {
               m_ErrorDelegate(param0, param1, param2, param3, param4, param5, param6);
           }

       	}

       	public void FormatChange(arpro2.FormatChangeConstants param0)
       	{
           if (m_FormatChangeDelegate != null)
           {
               m_FormatChangeDelegate(param0);
           }

       	}

       	#endregion

       	#region "Constructor"

       	/// <summary>
       	/// Internal, so helpers are created only by code in this assembly. The explicit zero and
       	/// nulls match the default field values.
       	/// </summary>
       	internal IRichEditEvents_SinkHelper()
       	{
			m_dwCookie = 0 ;
           	m_ChangeDelegate = null ;
           	m_ClickDelegate = null ;
           	m_DblClickDelegate = null ;
           	m_KeyDownDelegate = null ;
           	m_KeyUpDelegate = null ;
           	m_KeyPressDelegate = null ;
           	m_MouseDownDelegate = null ;
           	m_MouseMoveDelegate = null ;
           	m_MouseUpDelegate = null ;
           	m_SelChangeDelegate = null ;
           	m_ErrorDelegate = null ;
           	m_FormatChangeDelegate = null ;
       	}

       	#endregion
	}
}
