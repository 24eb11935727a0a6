/*
 * Connects .NET event handlers to a COM object's window event source through the standard
 * connection-point protocol. The constructor keeps the object as a connection-point container, and
 * the first handler added for any event calls Init, which looks up the connection point and starts
 * an empty list of sink helpers. Each add call creates its own sink helper, advises it on that
 * connection point and records it. Each remove call finds the first helper holding an equal
 * delegate for the same event, unadvises it, and releases the connection point once the list is
 * empty. Every add and remove runs under a monitor lock on this instance, because all event kinds
 * share the one connection point and list.
 */
namespace CRPEAuto
{
	using System;
	using System.Runtime.InteropServices;
	using System.Collections;
	using System.Runtime.InteropServices.ComTypes;

	internal sealed partial class _DWindowEvents_EventProvider: _DWindowEvents_Event, IDisposable
	{
		/// <summary>
		/// Set only by the constructor and never cleared, so Init can run again after a full
		/// teardown without needing the original object.
		/// </summary>
		private IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Holds one sink helper per successful add call across all event kinds. It is null before
		/// the first add and again after the last remove; remove methods test for that null.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Null means there is no live connection. Add methods call Init whenever they find it
		/// null, and remove methods set it back to null when they release it.
		/// </summary>
		private IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Runs only from add methods, inside the lock. It looks up the connection point for the
		/// interface ID built below. With the standard ComTypes interface, a failing result from
		/// FindConnectionPoint comes back as an exception. In that case both fields stay as they
		/// were, so the next add tries again.
		/// </summary>
		private void Init()
		{
			IConnectionPoint tmpConnectionPoint = null;
			// The interface ID of the event interface whose connection point is requested from the
			// container.
			Guid tmpIID = new Guid(0x665898C3, 0x8F68, 0x11D0, 0xaa, 0x69, 0x00, 0xa0, 0xc9, 0x27, 0x4b, 0x91);
			m_ConnectionPointContainer.FindConnectionPoint(ref tmpIID, out tmpConnectionPoint);
			m_ConnectionPoint = tmpConnectionPoint;
			// A new list is made each time. After a teardown, old helpers are never carried into a
			// new connection.
			m_aEventSinkHelpers = new ArrayList();
		}		
		
		/// <summary>
		/// Registers a ClosePrintWindow handler. The lock, the lazy Init and the advise-then-record
		/// steps are the same in every add method below; only the delegate field set on the helper
		/// differs.
		/// </summary>
		public void add_ClosePrintWindow(_DWindowEvents_ClosePrintWindowEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				// The ref flag becomes true only once the lock is held. If Enter throws before
				// that, the finally block skips Exit and does not release a lock it never took.
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				// The check is on the connection point, not the list, because both are set
				// together by Init and cleared together on teardown.
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DWindowEvents_SinkHelper tmpSinkHelper = new _DWindowEvents_SinkHelper();
				// Advise runs before the helper is recorded. If it throws, nothing is added to the
				// list and nothing is left to unadvise.
				// The cookie is the only handle that Unadvise accepts for this sink, so it must be
				// stored before the helper can be found by remove.
				m_ConnectionPoint.Advise(tmpSinkHelper, out tmpSinkHelper.m_dwCookie);
				// The helper carries only this one delegate. Every other event field on it stays
				// unset, so one helper serves exactly one handler of one event kind.
				tmpSinkHelper.m_ClosePrintWindowDelegate = Handler;
				m_aEventSinkHelpers.Add(tmpSinkHelper);
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Unregisters a ClosePrintWindow handler. Only helpers whose ClosePrintWindow field is
		/// non-null and equal to Handler match, so a helper made for another event is never taken.
		/// The same delegate object added to a different event is not taken either.
		/// </summary>
		public void remove_ClosePrintWindow(_DWindowEvents_ClosePrintWindowEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				// A null list means no handler of any kind is registered, so the call does nothing
				// and throws nothing.
				if (m_aEventSinkHelpers != null)
				{
					// The count is read before any removal. It both bounds the loop and decides
					// below whether the removed helper was the last one.
					int tmpCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < tmpCount; i++)
					{
						_DWindowEvents_SinkHelper tmpHelper = (_DWindowEvents_SinkHelper) m_aEventSinkHelpers[i];
						// The null test comes first, so a helper made for another event kind is
						// skipped without calling Equals.
						if (tmpHelper.m_ClosePrintWindowDelegate != null && tmpHelper.m_ClosePrintWindowDelegate.Equals(Handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							// Because tmpCount is the count before RemoveAt, a value of 1 means
							// the list is now empty. For example, with two handlers registered,
							// the first remove sees 2 and keeps the connection, and the second
							// sees 1 and tears it down.
							if (tmpCount == 1)
							{
								// This decrements the runtime wrapper's reference count on the
								// connection point. Clearing both fields right after means the
								// next add goes through Init for a fresh connection point and
								// list.
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							// Only the first matching helper is removed. If the same handler was
							// added twice, it takes two remove calls to drop both registrations.
							break;
						}
					}
				}
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Registers an ExportButtonClicked handler. Adding the same handler twice creates two
		/// helpers, two advise connections and two cookies, so the handler is listed twice.
		/// </summary>
		public void add_ExportButtonClicked(_DWindowEvents_ExportButtonClickedEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DWindowEvents_SinkHelper tmpSinkHelper = new _DWindowEvents_SinkHelper();
				m_ConnectionPoint.Advise(tmpSinkHelper, out tmpSinkHelper.m_dwCookie);
				tmpSinkHelper.m_ExportButtonClickedDelegate = Handler;
				m_aEventSinkHelpers.Add(tmpSinkHelper);
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Unregisters an ExportButtonClicked handler, removing the earliest matching registration
		/// in list order.
		/// </summary>
		public void remove_ExportButtonClicked(_DWindowEvents_ExportButtonClickedEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int tmpCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < tmpCount; i++)
					{
						_DWindowEvents_SinkHelper tmpHelper = (_DWindowEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (tmpHelper.m_ExportButtonClickedDelegate != null && tmpHelper.m_ExportButtonClickedDelegate.Equals(Handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							if (tmpCount == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Registers a FirstPageButtonClicked handler. If this is the first handler of any kind,
		/// Init runs first, whichever event kind made the call.
		/// </summary>
		public void add_FirstPageButtonClicked(_DWindowEvents_FirstPageButtonClickedEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DWindowEvents_SinkHelper tmpSinkHelper = new _DWindowEvents_SinkHelper();
				m_ConnectionPoint.Advise(tmpSinkHelper, out tmpSinkHelper.m_dwCookie);
				tmpSinkHelper.m_FirstPageButtonClickedDelegate = Handler;
				m_aEventSinkHelpers.Add(tmpSinkHelper);
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Unregisters a FirstPageButtonClicked handler. If no helper matches, the loop ends
		/// without any change to the list or the connection.
		/// </summary>
		public void remove_FirstPageButtonClicked(_DWindowEvents_FirstPageButtonClickedEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int tmpCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < tmpCount; i++)
					{
						_DWindowEvents_SinkHelper tmpHelper = (_DWindowEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (tmpHelper.m_FirstPageButtonClickedDelegate != null && tmpHelper.m_FirstPageButtonClickedDelegate.Equals(Handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							if (tmpCount == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Registers a LastPageButtonClicked handler under the shared lock, so two threads adding
		/// at once cannot both see a null connection point and both run Init.
		/// </summary>
		public void add_LastPageButtonClicked(_DWindowEvents_LastPageButtonClickedEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DWindowEvents_SinkHelper tmpSinkHelper = new _DWindowEvents_SinkHelper();
				m_ConnectionPoint.Advise(tmpSinkHelper, out tmpSinkHelper.m_dwCookie);
				tmpSinkHelper.m_LastPageButtonClickedDelegate = Handler;
				m_aEventSinkHelpers.Add(tmpSinkHelper);
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Unregisters a LastPageButtonClicked handler. Delegate equality compares target and
		/// method, so a separately built delegate for the same method on the same instance still
		/// matches the registered one.
		/// </summary>
		public void remove_LastPageButtonClicked(_DWindowEvents_LastPageButtonClickedEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int tmpCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < tmpCount; i++)
					{
						_DWindowEvents_SinkHelper tmpHelper = (_DWindowEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (tmpHelper.m_LastPageButtonClickedDelegate != null && tmpHelper.m_LastPageButtonClickedDelegate.Equals(Handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							if (tmpCount == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Registers a PrevPageButtonClicked handler. The lock is taken on this instance, so any
		/// other code that locks the same object will also block these add and remove calls.
		/// </summary>
		public void add_PrevPageButtonClicked(_DWindowEvents_PrevPageButtonClickedEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DWindowEvents_SinkHelper tmpSinkHelper = new _DWindowEvents_SinkHelper();
				m_ConnectionPoint.Advise(tmpSinkHelper, out tmpSinkHelper.m_dwCookie);
				tmpSinkHelper.m_PrevPageButtonClickedDelegate = Handler;
				m_aEventSinkHelpers.Add(tmpSinkHelper);
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Unregisters a PrevPageButtonClicked handler. The helper's stored cookie, not the
		/// delegate, is what identifies the connection to Unadvise.
		/// </summary>
		public void remove_PrevPageButtonClicked(_DWindowEvents_PrevPageButtonClickedEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int tmpCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < tmpCount; i++)
					{
						_DWindowEvents_SinkHelper tmpHelper = (_DWindowEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (tmpHelper.m_PrevPageButtonClickedDelegate != null && tmpHelper.m_PrevPageButtonClickedDelegate.Equals(Handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							if (tmpCount == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		public void add_NextPageButtonClicked(_DWindowEvents_NextPageButtonClickedEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DWindowEvents_SinkHelper tmpSinkHelper = new _DWindowEvents_SinkHelper();
				m_ConnectionPoint.Advise(tmpSinkHelper, out tmpSinkHelper.m_dwCookie);
				tmpSinkHelper.m_NextPageButtonClickedDelegate = Handler;
				m_aEventSinkHelpers.Add(tmpSinkHelper);
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Unregisters a NextPageButtonClicked handler. The loop bound is not updated after
		/// RemoveAt, but the break right after the removal means no index past the shortened list
		/// is ever read.
		/// </summary>
		public void remove_NextPageButtonClicked(_DWindowEvents_NextPageButtonClickedEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int tmpCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < tmpCount; i++)
					{
						_DWindowEvents_SinkHelper tmpHelper = (_DWindowEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (tmpHelper.m_NextPageButtonClickedDelegate != null && tmpHelper.m_NextPageButtonClickedDelegate.Equals(Handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							if (tmpCount == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Registers a PrintButtonClicked handler. A null Handler is not rejected: the helper is
		/// still advised and listed, with its delegate field left null.
		/// </summary>
		public void add_PrintButtonClicked(_DWindowEvents_PrintButtonClickedEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DWindowEvents_SinkHelper tmpSinkHelper = new _DWindowEvents_SinkHelper();
				m_ConnectionPoint.Advise(tmpSinkHelper, out tmpSinkHelper.m_dwCookie);
				tmpSinkHelper.m_PrintButtonClickedDelegate = Handler;
				m_aEventSinkHelpers.Add(tmpSinkHelper);
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Unregisters a PrintButtonClicked handler. Because matching skips helpers whose field is
		/// null, a null Handler never matches, and a helper added with a null handler is never
		/// removed here.
		/// </summary>
		public void remove_PrintButtonClicked(_DWindowEvents_PrintButtonClickedEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int tmpCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < tmpCount; i++)
					{
						_DWindowEvents_SinkHelper tmpHelper = (_DWindowEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (tmpHelper.m_PrintButtonClickedDelegate != null && tmpHelper.m_PrintButtonClickedDelegate.Equals(Handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							if (tmpCount == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Registers a CancelButtonClicked handler. It joins the same list as every other event
		/// kind, so its presence keeps the connection alive even after all handlers of other kinds
		/// are removed.
		/// </summary>
		public void add_CancelButtonClicked(_DWindowEvents_CancelButtonClickedEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DWindowEvents_SinkHelper tmpSinkHelper = new _DWindowEvents_SinkHelper();
				m_ConnectionPoint.Advise(tmpSinkHelper, out tmpSinkHelper.m_dwCookie);
				tmpSinkHelper.m_CancelButtonClickedDelegate = Handler;
				m_aEventSinkHelpers.Add(tmpSinkHelper);
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Unregisters a CancelButtonClicked handler. Teardown depends on the total count across
		/// all event kinds. With one Cancel and one Print handler registered, removing the Cancel
		/// handler sees a count of 2 and keeps the connection point.
		/// </summary>
		public void remove_CancelButtonClicked(_DWindowEvents_CancelButtonClickedEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int tmpCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < tmpCount; i++)
					{
						_DWindowEvents_SinkHelper tmpHelper = (_DWindowEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (tmpHelper.m_CancelButtonClickedDelegate != null && tmpHelper.m_CancelButtonClickedDelegate.Equals(Handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							if (tmpCount == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		public void add_DeactivatePrintWindow(_DWindowEvents_DeactivatePrintWindowEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DWindowEvents_SinkHelper tmpSinkHelper = new _DWindowEvents_SinkHelper();
				m_ConnectionPoint.Advise(tmpSinkHelper, out tmpSinkHelper.m_dwCookie);
				tmpSinkHelper.m_DeactivatePrintWindowDelegate = Handler;
				m_aEventSinkHelpers.Add(tmpSinkHelper);
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Unregisters a DeactivatePrintWindow handler. Calling it before any add, or after
		/// everything was removed, finds the list null and returns at once.
		/// </summary>
		public void remove_DeactivatePrintWindow(_DWindowEvents_DeactivatePrintWindowEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int tmpCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < tmpCount; i++)
					{
						_DWindowEvents_SinkHelper tmpHelper = (_DWindowEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (tmpHelper.m_DeactivatePrintWindowDelegate != null && tmpHelper.m_DeactivatePrintWindowDelegate.Equals(Handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							if (tmpCount == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Registers an ActivatePrintWindow handler. After a full teardown, this reaches Init again
		/// through the stored container and starts a new list.
		/// </summary>
		public void add_ActivatePrintWindow(_DWindowEvents_ActivatePrintWindowEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DWindowEvents_SinkHelper tmpSinkHelper = new _DWindowEvents_SinkHelper();
				m_ConnectionPoint.Advise(tmpSinkHelper, out tmpSinkHelper.m_dwCookie);
				tmpSinkHelper.m_ActivatePrintWindowDelegate = Handler;
				m_aEventSinkHelpers.Add(tmpSinkHelper);
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		public void remove_ActivatePrintWindow(_DWindowEvents_ActivatePrintWindowEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int tmpCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < tmpCount; i++)
					{
						_DWindowEvents_SinkHelper tmpHelper = (_DWindowEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (tmpHelper.m_ActivatePrintWindowDelegate != null && tmpHelper.m_ActivatePrintWindowDelegate.Equals(Handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							if (tmpCount == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Registers a CloseButtonClicked handler. Advise, list addition and delegate assignment
		/// all happen inside the lock, so a concurrent remove never sees a half-recorded helper in
		/// the list.
		/// </summary>
		public void add_CloseButtonClicked(_DWindowEvents_CloseButtonClickedEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DWindowEvents_SinkHelper tmpSinkHelper = new _DWindowEvents_SinkHelper();
				m_ConnectionPoint.Advise(tmpSinkHelper, out tmpSinkHelper.m_dwCookie);
				tmpSinkHelper.m_CloseButtonClickedDelegate = Handler;
				m_aEventSinkHelpers.Add(tmpSinkHelper);
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Unregisters a CloseButtonClicked handler. The lock is released in finally even if
		/// Unadvise or ReleaseComObject throws.
		/// </summary>
		public void remove_CloseButtonClicked(_DWindowEvents_CloseButtonClickedEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int tmpCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < tmpCount; i++)
					{
						_DWindowEvents_SinkHelper tmpHelper = (_DWindowEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (tmpHelper.m_CloseButtonClickedDelegate != null && tmpHelper.m_CloseButtonClickedDelegate.Equals(Handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							if (tmpCount == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		public void add_SearchButtonClicked(_DWindowEvents_SearchButtonClickedEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DWindowEvents_SinkHelper tmpSinkHelper = new _DWindowEvents_SinkHelper();
				m_ConnectionPoint.Advise(tmpSinkHelper, out tmpSinkHelper.m_dwCookie);
				tmpSinkHelper.m_SearchButtonClickedDelegate = Handler;
				m_aEventSinkHelpers.Add(tmpSinkHelper);
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Unregisters a SearchButtonClicked handler. Only the SearchButtonClicked field is
		/// compared, so a helper for a different event holding the same delegate object is left in
		/// place.
		/// </summary>
		public void remove_SearchButtonClicked(_DWindowEvents_SearchButtonClickedEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int tmpCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < tmpCount; i++)
					{
						_DWindowEvents_SinkHelper tmpHelper = (_DWindowEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (tmpHelper.m_SearchButtonClickedDelegate != null && tmpHelper.m_SearchButtonClickedDelegate.Equals(Handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							if (tmpCount == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Registers a PrintSetupButtonClicked handler, adding exactly one helper and one advise
		/// connection per call.
		/// </summary>
		public void add_PrintSetupButtonClicked(_DWindowEvents_PrintSetupButtonClickedEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DWindowEvents_SinkHelper tmpSinkHelper = new _DWindowEvents_SinkHelper();
				m_ConnectionPoint.Advise(tmpSinkHelper, out tmpSinkHelper.m_dwCookie);
				tmpSinkHelper.m_PrintSetupButtonClickedDelegate = Handler;
				m_aEventSinkHelpers.Add(tmpSinkHelper);
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		public void remove_PrintSetupButtonClicked(_DWindowEvents_PrintSetupButtonClickedEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int tmpCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < tmpCount; i++)
					{
						_DWindowEvents_SinkHelper tmpHelper = (_DWindowEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (tmpHelper.m_PrintSetupButtonClickedDelegate != null && tmpHelper.m_PrintSetupButtonClickedDelegate.Equals(Handler))
						{
							// The helper leaves the list before Unadvise runs. If Unadvise throws,
							// the helper is already unlisted and the lock is still released by
							// finally.
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							if (tmpCount == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Registers a RefreshButtonClicked handler. If Init throws because the connection point
		/// cannot be found, the exception propagates, nothing is recorded, and a later add tries
		/// Init again.
		/// </summary>
		public void add_RefreshButtonClicked(_DWindowEvents_RefreshButtonClickedEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DWindowEvents_SinkHelper tmpSinkHelper = new _DWindowEvents_SinkHelper();
				m_ConnectionPoint.Advise(tmpSinkHelper, out tmpSinkHelper.m_dwCookie);
				tmpSinkHelper.m_RefreshButtonClickedDelegate = Handler;
				m_aEventSinkHelpers.Add(tmpSinkHelper);
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		public void remove_RefreshButtonClicked(_DWindowEvents_RefreshButtonClickedEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int tmpCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < tmpCount; i++)
					{
						_DWindowEvents_SinkHelper tmpHelper = (_DWindowEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (tmpHelper.m_RefreshButtonClickedDelegate != null && tmpHelper.m_RefreshButtonClickedDelegate.Equals(Handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							if (tmpCount == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Registers a ZoomLevelChanging handler. Registrations stay in add order, and each call
		/// adds one helper at the end of the shared list.
		/// </summary>
		public void add_ZoomLevelChanging(_DWindowEvents_ZoomLevelChangingEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DWindowEvents_SinkHelper tmpSinkHelper = new _DWindowEvents_SinkHelper();
				m_ConnectionPoint.Advise(tmpSinkHelper, out tmpSinkHelper.m_dwCookie);
				tmpSinkHelper.m_ZoomLevelChangingDelegate = Handler;
				m_aEventSinkHelpers.Add(tmpSinkHelper);
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Unregisters a ZoomLevelChanging handler. With three handlers of any kinds registered,
		/// removals see counts of 3, 2 and 1, and only the last one releases the connection point
		/// and nulls both fields.
		/// </summary>
		public void remove_ZoomLevelChanging(_DWindowEvents_ZoomLevelChangingEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int tmpCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < tmpCount; i++)
					{
						_DWindowEvents_SinkHelper tmpHelper = (_DWindowEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (tmpHelper.m_ZoomLevelChangingDelegate != null && tmpHelper.m_ZoomLevelChangingDelegate.Equals(Handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							if (tmpCount == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Registers a GroupTreeButtonClicked handler. Each connection made here stays open until a
		/// matching remove, or until the teardown that follows the last remove.
		/// </summary>
		public void add_GroupTreeButtonClicked(_DWindowEvents_GroupTreeButtonClickedEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DWindowEvents_SinkHelper tmpSinkHelper = new _DWindowEvents_SinkHelper();
				m_ConnectionPoint.Advise(tmpSinkHelper, out tmpSinkHelper.m_dwCookie);
				tmpSinkHelper.m_GroupTreeButtonClickedDelegate = Handler;
				m_aEventSinkHelpers.Add(tmpSinkHelper);
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Unregisters a GroupTreeButtonClicked handler. ReleaseComObject is reached only on the
		/// path where the removed helper was the last one in the list.
		/// </summary>
		public void remove_GroupTreeButtonClicked(_DWindowEvents_GroupTreeButtonClickedEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int tmpCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < tmpCount; i++)
					{
						_DWindowEvents_SinkHelper tmpHelper = (_DWindowEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (tmpHelper.m_GroupTreeButtonClickedDelegate != null && tmpHelper.m_GroupTreeButtonClickedDelegate.Equals(Handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							if (tmpCount == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Registers a DrillOnGroup handler. The cookie written by Advise goes straight into the
		/// helper's field, so each helper keeps its own cookie.
		/// </summary>
		public void add_DrillOnGroup(_DWindowEvents_DrillOnGroupEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DWindowEvents_SinkHelper tmpSinkHelper = new _DWindowEvents_SinkHelper();
				m_ConnectionPoint.Advise(tmpSinkHelper, out tmpSinkHelper.m_dwCookie);
				tmpSinkHelper.m_DrillOnGroupDelegate = Handler;
				m_aEventSinkHelpers.Add(tmpSinkHelper);
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Unregisters a DrillOnGroup handler. RemoveAt shifts later helpers down by one index,
		/// which does not matter here because the loop stops after the first removal.
		/// </summary>
		public void remove_DrillOnGroup(_DWindowEvents_DrillOnGroupEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int tmpCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < tmpCount; i++)
					{
						_DWindowEvents_SinkHelper tmpHelper = (_DWindowEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (tmpHelper.m_DrillOnGroupDelegate != null && tmpHelper.m_DrillOnGroupDelegate.Equals(Handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							if (tmpCount == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Registers a DrillOnDetail handler. The number of advise connections on the connection
		/// point equals the number of helpers in the list, one per add call.
		/// </summary>
		public void add_DrillOnDetail(_DWindowEvents_DrillOnDetailEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DWindowEvents_SinkHelper tmpSinkHelper = new _DWindowEvents_SinkHelper();
				m_ConnectionPoint.Advise(tmpSinkHelper, out tmpSinkHelper.m_dwCookie);
				tmpSinkHelper.m_DrillOnDetailDelegate = Handler;
				m_aEventSinkHelpers.Add(tmpSinkHelper);
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Unregisters a DrillOnDetail handler. The search is linear over every helper of every
		/// event kind, so its cost grows with the total number of registrations.
		/// </summary>
		public void remove_DrillOnDetail(_DWindowEvents_DrillOnDetailEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int tmpCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < tmpCount; i++)
					{
						_DWindowEvents_SinkHelper tmpHelper = (_DWindowEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (tmpHelper.m_DrillOnDetailDelegate != null && tmpHelper.m_DrillOnDetailDelegate.Equals(Handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							if (tmpCount == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Registers a ShowGroup handler. Like every add method, it depends on the constructor
		/// having stored a container, since Init calls FindConnectionPoint on that field.
		/// </summary>
		public void add_ShowGroup(_DWindowEvents_ShowGroupEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DWindowEvents_SinkHelper tmpSinkHelper = new _DWindowEvents_SinkHelper();
				m_ConnectionPoint.Advise(tmpSinkHelper, out tmpSinkHelper.m_dwCookie);
				tmpSinkHelper.m_ShowGroupDelegate = Handler;
				m_aEventSinkHelpers.Add(tmpSinkHelper);
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Unregisters a ShowGroup handler. The matched helper is cast from the untyped list, which
		/// holds only helpers because the add methods are the only code that fills it.
		/// </summary>
		public void remove_ShowGroup(_DWindowEvents_ShowGroupEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int tmpCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < tmpCount; i++)
					{
						_DWindowEvents_SinkHelper tmpHelper = (_DWindowEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (tmpHelper.m_ShowGroupDelegate != null && tmpHelper.m_ShowGroupDelegate.Equals(Handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							if (tmpCount == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Registers a RightMouseClicked handler. This is the last of the add methods, and it
		/// follows the same lock, lazy Init, Advise and record order as the rest.
		/// </summary>
		public void add_RightMouseClicked(_DWindowEvents_RightMouseClickedEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DWindowEvents_SinkHelper tmpSinkHelper = new _DWindowEvents_SinkHelper();
				m_ConnectionPoint.Advise(tmpSinkHelper, out tmpSinkHelper.m_dwCookie);
				tmpSinkHelper.m_RightMouseClickedDelegate = Handler;
				m_aEventSinkHelpers.Add(tmpSinkHelper);
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Unregisters a RightMouseClicked handler, removing at most one registration per call and
		/// tearing down the shared connection when none remain.
		/// </summary>
		public void remove_RightMouseClicked(_DWindowEvents_RightMouseClickedEventHandler Handler)
		{
			bool tmpLockTaken = false;
			try
			{
				System.Threading.Monitor.Enter(this, ref tmpLockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int tmpCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < tmpCount; i++)
					{
						_DWindowEvents_SinkHelper tmpHelper = (_DWindowEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (tmpHelper.m_RightMouseClickedDelegate != null && tmpHelper.m_RightMouseClickedDelegate.Equals(Handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							if (tmpCount == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				if (tmpLockTaken)
				{
					System.Threading.Monitor.Exit(this);
				}
			}
		}

		
		/// <summary>
		/// The cast works through a COM interface query for a runtime wrapper and throws
		/// InvalidCastException if obj does not support the interface. A null obj passes the cast,
		/// and the failure shows up instead as a NullReferenceException when the first add calls
		/// Init.
		/// </summary>
		public _DWindowEvents_EventProvider(object obj)
		{
			m_ConnectionPointContainer = (IConnectionPointContainer) obj;
		}

		public void Dispose()
		{
            Finalize();
            // Tells the runtime not to run this object's finalizer later, because Dispose has
            // already made the Finalize call itself.
            GC.SuppressFinalize(this);
		}
	}
}
