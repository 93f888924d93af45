/*
 * Connects managed handlers to a COM object's reset-click notification. The provider wraps an
 * IConnectionPointContainer, finds the connection point on the first add, advises one new sink
 * helper per handler, and keeps the helpers in a list so that a remove can unadvise by cookie. The
 * COM source then calls ResetClick on a helper, which forwards the call to the single delegate
 * that helper holds.
 */
using System;
using System.Collections;
using System.ComponentModel.Design;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using System.Runtime.InteropServices;

namespace DynaGridLib
{
	using EvmeVio;

	[System.Runtime.InteropServices.TypeLibTypeAttribute((System.Runtime.InteropServices.TypeLibTypeFlags.FHidden))]
	[ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
	public sealed class __CColumnsInfo_SinkHelper : __CColumnsInfo
	{

		public DynaGridLib.__CColumnsInfo_ResetClickEventHandler m_ResetClickDelegate;

		public int m_dwCookie;

		public void ResetClick(ref bool Cancel)
		{
			// Reading the field once into a local keeps the null test and the call on the same
			// delegate. With no handler, Cancel goes back with the value the caller passed.
			DynaGridLib.__CColumnsInfo_ResetClickEventHandler _m_ResetClick = m_ResetClickDelegate;

			if (_m_ResetClick != null)
			{
				_m_ResetClick(ref Cancel);
			}
		}

		internal __CColumnsInfo_SinkHelper()
		{
			this.m_dwCookie = 0;
			this.m_ResetClickDelegate = null;
		}
	}

	internal sealed partial class __CColumnsInfo_EventProvider : __CColumnsInfo_Event, IDisposable
	{

		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

		private ArrayList m_aEventSinkHelpers;

		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
			// Fixed 16-byte id of the event interface; the container is asked for the connection
			// point of that interface.
			Guid iid = new Guid(new byte[] {
				(byte)190,
				(byte)206,
				132,
				(byte)241,
				(byte)87,
				126,
				(byte)175,
				69,
				(byte)189,
				95,
				55,
				126,
				60,
				90,
				0,
				73 });
			m_ConnectionPointContainer.FindConnectionPoint(ref iid, out connectionPoint);
			m_ConnectionPoint = connectionPoint;
			m_aEventSinkHelpers = new ArrayList();
		}

		public event DynaGridLib.__CColumnsInfo_ResetClickEventHandler ResetClick
		{
			add
			{
				Monitor.Enter(this);

				try
				{
					// The connection point is null before the first add and again after the last
					// remove, so a later add reconnects through Init.
					if (m_ConnectionPoint == null)
					{
						Init();
					}

					__CColumnsInfo_SinkHelper _EventSinkHelper = new __CColumnsInfo_SinkHelper();
					int _EventSinkCookie = 0;
					m_ConnectionPoint.Advise(_EventSinkHelper, out _EventSinkCookie);
					_EventSinkHelper.m_dwCookie = _EventSinkCookie;
					// The delegate is set only after Advise returns. A notification that arrives
					// in between meets the helper's null check and is ignored.
					_EventSinkHelper.m_ResetClickDelegate = value;
					m_aEventSinkHelpers.Add(_EventSinkHelper);
				}

				finally
				{
					Monitor.Exit(this);
				}
			}

			remove
			{
				Monitor.Enter(this);

				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int _Size = m_aEventSinkHelpers.Count;
						int _Index = 0;

						if (_Index < _Size)
						{
							do
							{
								__CColumnsInfo_SinkHelper _EventSinkHelper = (__CColumnsInfo_SinkHelper)m_aEventSinkHelpers[_Index];

								if (_EventSinkHelper.m_ResetClickDelegate != null && _EventSinkHelper.m_ResetClickDelegate.Equals(value))
								{
									m_aEventSinkHelpers.RemoveAt(_Index);
									m_ConnectionPoint.Unadvise(_EventSinkHelper.m_dwCookie);

									// _Size is the count before RemoveAt, so a value of 1 means
									// the list is now empty. The connection point is then released
									// and both fields are cleared.
									if (_Size <= 1)
									{
										Marshal.ReleaseComObject(m_ConnectionPoint);
										m_ConnectionPoint = null;
										m_aEventSinkHelpers = null;
									}

									break;
								}

								_Index = unchecked(_Index + 1);
							}
							while (_Index < _Size);
						}
					}
				}

				finally
				{
					Monitor.Exit(this);
				}
			}
		}

		public __CColumnsInfo_EventProvider(object container)
		{
			this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
		}

		public void Dispose()
		{
			global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
			// After the connection point and the list are handed to the shared release routine,
			// Finalize is looked up on object and invoked by reflection. GC.SuppressFinalize then
			// stops the collector from calling the finalizer.
			typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
			GC.SuppressFinalize(this);
		}
	}
}
