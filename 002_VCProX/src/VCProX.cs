/*
 * Connects COM connection-point events to .NET delegates for several event interfaces. Each event
 * provider wraps a source object cast to IConnectionPointContainer and looks up its connection
 * point only when the first handler is added. For every handler it then creates a new sink helper,
 * registers it with Advise and keeps the helper, which holds the returned cookie, in a shared
 * list. Removing a handler finds the first helper whose delegate equals it, unregisters that
 * cookie, and releases the connection point if that was the last helper, so a later add starts
 * again with a fresh lookup. Sink helpers implement the COM event interfaces and pass each
 * incoming call to their delegate when one is set, and every add and remove method runs under a
 * lock on its provider.
 */
namespace VCProX
{
	using System.Runtime.InteropServices;

	// Summary:
	//     Defines an event provider.
	internal sealed partial class IvcproIpClientEvents_EventProvider : IvcproIpClientEvents_Event, System.IDisposable
	{
		/// <summary>
		/// The COM source, cast once in the constructor; the cast throws InvalidCastException there
		/// if the object does not implement the container interface.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// One sink helper per added handler, in the order they were added; null before the first
		/// add and null again after the last handler is removed.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Set by Init and set back to null after release; a null here is what makes the next add
		/// call Init again.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Looks up the connection point for this provider's event interface and starts an empty
		/// helper list; reached only from the add methods, inside their lock.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;

			// Identifies the event interface whose connection point is requested; each provider
			// passes its own value.
			System.Guid tmp_guid = new System.Guid(new byte[16]
				{
					0x90,0x81,0x4f,0xa3,0xe3,0xc6,0x17,0x40,0xa0,0x94,0xaf,0x7a,0xbd,0xb0,0xa,0x71,
				});
			m_ConnectionPointContainer.FindConnectionPoint(ref tmp_guid, out pCP);
			m_ConnectionPoint = (System.Runtime.InteropServices.ComTypes.IConnectionPoint)pCP;
			// A new list is created only when the connection point was null, which is also the
			// only state in which the old list has been set to null.
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		/// Each call registers a separate sink with the source, even for a delegate that is already
		/// added, so adding the same handler twice gives two callbacks per event and needs two
		/// removes.
		/// </summary>
		public void add_OnDataAvailable(IvcproIpClientEvents_OnDataAvailableEventHandler value)
		{
			// Locking on the instance serializes all adds and removes on one provider, keeping the
			// lazy Init, the list and the cookies consistent.
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();

				IvcproIpClientEvents_SinkHelper tmp_sinkHelper = new IvcproIpClientEvents_SinkHelper();
				int cookie = 0;
				// Advise runs before the delegate is stored; if it throws, the helper is dropped,
				// the list is unchanged and the finally block still releases the lock.
				m_ConnectionPoint.Advise(tmp_sinkHelper, out cookie);
				// The cookie is what Unadvise needs later to drop exactly this registration.
				tmp_sinkHelper.m_dwCookie = cookie;
				tmp_sinkHelper.m_OnDataAvailableDelegate = value;
				m_aEventSinkHelpers.Add(tmp_sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes at most one registration, the first helper in order of addition whose delegate
		/// equals value; a null or never-added handler matches nothing and the call has no effect.
		/// </summary>
		public void remove_OnDataAvailable(IvcproIpClientEvents_OnDataAvailableEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				// Null when no handler has been added yet or the last one was already removed, so
				// there is nothing to search.
				if (m_aEventSinkHelpers != null)
				{
					// Read before RemoveAt, so the count still includes the helper about to be
					// removed.
					int helperCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < helperCount; ++i)
					{
						IvcproIpClientEvents_SinkHelper helper = (IvcproIpClientEvents_SinkHelper)m_aEventSinkHelpers[i];
						// Delegate equality compares target object and method, so a new delegate
						// built from the same instance method matches the one that was added.
						if (helper.m_OnDataAvailableDelegate != null && helper.m_OnDataAvailableDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							// The helper is taken out of the list before Unadvise; if Unadvise
							// throws, the helper is already gone from the list and the lock is
							// still released.
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);

							// Example: with one OnConnect and one OnDisconnect helper, removing
							// the first sees helperCount 2 and keeps the connection point;
							// removing the second sees 1, releases the connection point and clears
							// both fields.
							if (helperCount <= 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							// Stops after one match; the list has shrunk by one, so continuing up
							// to the old helperCount would index past its end.
							break;
						}
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Shares the connection point and helper list with the other events of this interface;
		/// each helper has only this one delegate set, the other three stay null.
		/// </summary>
		public void add_OnReceiveText(IvcproIpClientEvents_OnReceiveTextEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();

				// The helper is sent every event of the interface, but it forwards only the event
				// whose delegate it holds.
				IvcproIpClientEvents_SinkHelper tmp_sinkHelper = new IvcproIpClientEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(tmp_sinkHelper, out cookie);
				tmp_sinkHelper.m_dwCookie = cookie;
				tmp_sinkHelper.m_OnReceiveTextDelegate = value;
				m_aEventSinkHelpers.Add(tmp_sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Helpers for other events have a null delegate here and are skipped by the null check.
		/// </summary>
		public void remove_OnReceiveText(IvcproIpClientEvents_OnReceiveTextEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int helperCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < helperCount; ++i)
					{
						IvcproIpClientEvents_SinkHelper helper = (IvcproIpClientEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (helper.m_OnReceiveTextDelegate != null && helper.m_OnReceiveTextDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);

							if (helperCount <= 1)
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
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same registration path as the other add methods, storing the handler in the connect slot
		/// of a new helper.
		/// </summary>
		public void add_OnConnect(IvcproIpClientEvents_OnConnectEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();

				IvcproIpClientEvents_SinkHelper tmp_sinkHelper = new IvcproIpClientEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(tmp_sinkHelper, out cookie);
				tmp_sinkHelper.m_dwCookie = cookie;
				tmp_sinkHelper.m_OnConnectDelegate = value;
				m_aEventSinkHelpers.Add(tmp_sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Matches only helpers whose connect delegate is set, so a handler added for another event
		/// is never removed here.
		/// </summary>
		public void remove_OnConnect(IvcproIpClientEvents_OnConnectEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int helperCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < helperCount; ++i)
					{
						IvcproIpClientEvents_SinkHelper helper = (IvcproIpClientEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (helper.m_OnConnectDelegate != null && helper.m_OnConnectDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);

							if (helperCount <= 1)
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
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same registration path, storing the handler in the disconnect slot.
		/// </summary>
		public void add_OnDisconnect(IvcproIpClientEvents_OnDisconnectEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();

				IvcproIpClientEvents_SinkHelper tmp_sinkHelper = new IvcproIpClientEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(tmp_sinkHelper, out cookie);
				tmp_sinkHelper.m_dwCookie = cookie;
				tmp_sinkHelper.m_OnDisconnectDelegate = value;
				m_aEventSinkHelpers.Add(tmp_sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Same search-and-unadvise path over the disconnect slot; releasing the connection point
		/// depends on the total helper count for all events, not this event alone.
		/// </summary>
		public void remove_OnDisconnect(IvcproIpClientEvents_OnDisconnectEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int helperCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < helperCount; ++i)
					{
						IvcproIpClientEvents_SinkHelper helper = (IvcproIpClientEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (helper.m_OnDisconnectDelegate != null && helper.m_OnDisconnectDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);

							if (helperCount <= 1)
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
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Only stores the container; no COM call is made until a handler is added.
		/// </summary>
		public IvcproIpClientEvents_EventProvider(object container)
		{
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
		}
		/// <summary>
		/// Runs the finalizer's cleanup directly, then tells the garbage collector not to run the
		/// finalizer again for this object.
		/// </summary>
		public void Dispose()
		{
			Finalize();
			System.GC.SuppressFinalize(this);
		}
	}

	/// <summary>
	/// Receives calls for one advised registration and passes each to its delegate;
	/// ClassInterfaceType.None exposes only the implemented event interface to COM, and FHidden
	/// hides the type in type-library browsers.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class IvcproRTPConfServerEvents_SinkHelper : IvcproRTPConfServerEvents
	{
		/// <summary>
		/// At most one of these three delegates is set by the provider in this file, depending on
		/// which event the helper was created for.
		/// </summary>
		public IvcproRTPConfServerEvents_onUserConnectEventHandler m_onUserConnectDelegate;
		public IvcproRTPConfServerEvents_onUserVerifyEventHandler m_onUserVerifyDelegate;
		public IvcproRTPConfServerEvents_onRoomAddRemoveEventHandler m_onRoomAddRemoveDelegate;
		/// <summary>
		/// Set by the provider right after Advise and used as the key for Unadvise.
		/// </summary>
		public int m_dwCookie;
		/// <summary>
		/// Calls with no delegate set return without doing anything, so a helper created for
		/// another event ignores this one.
		/// </summary>
		public void onUserConnect(int hint, int userID, string userNick, string ipAddr, bool connectFlag)
		{
			if (m_onUserConnectDelegate != null)
				m_onUserConnectDelegate(hint, userID, userNick, ipAddr, connectFlag);
		}
		/// <summary>
		/// flag is passed by reference, so a value the handler assigns goes back to the COM caller.
		/// </summary>
		public void onUserVerify(int roomID, int userID, string userNick, string ipAddr, ref bool flag)
		{
			if (m_onUserVerifyDelegate != null)
				m_onUserVerifyDelegate(roomID, userID, userNick, ipAddr, ref flag);
		}
		public void onRoomAddRemove(int roomID, bool addFlag)
		{
			if (m_onRoomAddRemoveDelegate != null)
				m_onRoomAddRemoveDelegate(roomID, addFlag);
		}
		/// <summary>
		/// Internal, so only code in this assembly creates helpers; the cookie stays 0 until the
		/// provider stores the Advise result.
		/// </summary>
		internal IvcproRTPConfServerEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_onUserConnectDelegate = null;
			m_onUserVerifyDelegate = null;
			m_onRoomAddRemoveDelegate = null;
		}
	}

	// Summary:
	//     Defines an event provider.
	internal sealed partial class IvcproRTPConfServerEvents_EventProvider : IvcproRTPConfServerEvents_Event, System.IDisposable
	{
		/// <summary>
		/// Cast once in the constructor and used only by Init to find the connection point.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// One entry per registered handler across all three events; its count decides when the
		/// connection point is released.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Null until the first add and after the last remove; add methods test it to decide
		/// whether Init must run.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Same lazy lookup as the other providers, for this provider's event interface.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;

			// Identifier passed to FindConnectionPoint to choose this provider's event interface.
			System.Guid tmp_guid = new System.Guid(new byte[16]
				{
					0x5d,0x23,0x28,0xd4,0xf0,0x5f,0x59,0x4c,0x98,0x62,0x1a,0xb7,0xac,0x92,0xc7,0x84,
				});
			m_ConnectionPointContainer.FindConnectionPoint(ref tmp_guid, out pCP);
			m_ConnectionPoint = (System.Runtime.InteropServices.ComTypes.IConnectionPoint)pCP;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		/// Advises a new helper for each call; the cookie and delegate are set only after Advise
		/// returns.
		/// </summary>
		public void add_onUserConnect(IvcproRTPConfServerEvents_onUserConnectEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();

				IvcproRTPConfServerEvents_SinkHelper tmp_sinkHelper = new IvcproRTPConfServerEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(tmp_sinkHelper, out cookie);
				tmp_sinkHelper.m_dwCookie = cookie;
				tmp_sinkHelper.m_onUserConnectDelegate = value;
				m_aEventSinkHelpers.Add(tmp_sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes the first helper whose connect delegate equals value, unadvises its cookie, and
		/// releases the connection point if it was the only helper left.
		/// </summary>
		public void remove_onUserConnect(IvcproRTPConfServerEvents_onUserConnectEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int helperCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < helperCount; ++i)
					{
						IvcproRTPConfServerEvents_SinkHelper helper = (IvcproRTPConfServerEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (helper.m_onUserConnectDelegate != null && helper.m_onUserConnectDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);

							if (helperCount <= 1)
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
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// The verify handler can set the ref flag, and that value travels back through the helper
		/// to the COM caller.
		/// </summary>
		public void add_onUserVerify(IvcproRTPConfServerEvents_onUserVerifyEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();

				IvcproRTPConfServerEvents_SinkHelper tmp_sinkHelper = new IvcproRTPConfServerEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(tmp_sinkHelper, out cookie);
				tmp_sinkHelper.m_dwCookie = cookie;
				tmp_sinkHelper.m_onUserVerifyDelegate = value;
				m_aEventSinkHelpers.Add(tmp_sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Matches on the verify slot only; helpers for the other two events are skipped because
		/// their verify delegate is null.
		/// </summary>
		public void remove_onUserVerify(IvcproRTPConfServerEvents_onUserVerifyEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int helperCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < helperCount; ++i)
					{
						IvcproRTPConfServerEvents_SinkHelper helper = (IvcproRTPConfServerEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (helper.m_onUserVerifyDelegate != null && helper.m_onUserVerifyDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);

							if (helperCount <= 1)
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
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Registration for room add and remove notifications, following the same lazy Init and
		/// Advise order.
		/// </summary>
		public void add_onRoomAddRemove(IvcproRTPConfServerEvents_onRoomAddRemoveEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();

				IvcproRTPConfServerEvents_SinkHelper tmp_sinkHelper = new IvcproRTPConfServerEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(tmp_sinkHelper, out cookie);
				tmp_sinkHelper.m_dwCookie = cookie;
				tmp_sinkHelper.m_onRoomAddRemoveDelegate = value;
				m_aEventSinkHelpers.Add(tmp_sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Example: with helpers for all three events, removing this one sees helperCount 3, so the
		/// connection point stays in use.
		/// </summary>
		public void remove_onRoomAddRemove(IvcproRTPConfServerEvents_onRoomAddRemoveEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int helperCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < helperCount; ++i)
					{
						IvcproRTPConfServerEvents_SinkHelper helper = (IvcproRTPConfServerEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (helper.m_onRoomAddRemoveDelegate != null && helper.m_onRoomAddRemoveDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);

							if (helperCount <= 1)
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
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Only the cast happens here; a missing connection point would surface on the first add,
		/// in Init.
		/// </summary>
		public IvcproRTPConfServerEvents_EventProvider(object container)
		{
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
		}
		/// <summary>
		/// Calls the finalizer's cleanup on demand and suppresses the later finalizer run.
		/// </summary>
		public void Dispose()
		{
			Finalize();
			System.GC.SuppressFinalize(this);
		}
	}

	/// <summary>
	/// Sink for the media-gate events; each incoming call goes to its delegate only if the provider
	/// set that delegate.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class IvcproMediaGateEvents_SinkHelper : IvcproMediaGateEvents
	{
		public IvcproMediaGateEvents_OnReceiveTextEventHandler m_OnReceiveTextDelegate;
		public IvcproMediaGateEvents_OnClientConnectEventHandler m_OnClientConnectDelegate;
		public IvcproMediaGateEvents_OnClientDisconnectEventHandler m_OnClientDisconnectDelegate;
		public IvcproMediaGateEvents_OnAcceptClientEventHandler m_OnAcceptClientDelegate;
		/// <summary>
		/// Holds the Advise cookie of this helper's registration, which is separate from the cookie
		/// argument the events carry.
		/// </summary>
		public int m_dwCookie;
		/// <summary>
		/// The cookie parameter is event data from the source and is passed through unchanged; it
		/// is not m_dwCookie.
		/// </summary>
		public void OnReceiveText(int cookie, string t)
		{
			if (m_OnReceiveTextDelegate != null)
				m_OnReceiveTextDelegate(cookie, t);
		}
		public void OnClientConnect(int cookie)
		{
			if (m_OnClientConnectDelegate != null)
				m_OnClientConnectDelegate(cookie);
		}
		public void OnClientDisconnect(int cookie)
		{
			if (m_OnClientDisconnectDelegate != null)
				m_OnClientDisconnectDelegate(cookie);
		}
		/// <summary>
		/// The handler may change the ref value, which is returned to the COM caller through this
		/// call.
		/// </summary>
		public void OnAcceptClient(int cookie, ref bool accetpt)
		{
			if (m_OnAcceptClientDelegate != null)
				m_OnAcceptClientDelegate(cookie, ref accetpt);
		}
		/// <summary>
		/// All four delegates start null, so events arriving before the provider stores a delegate
		/// are ignored.
		/// </summary>
		internal IvcproMediaGateEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_OnReceiveTextDelegate = null;
			m_OnClientConnectDelegate = null;
			m_OnClientDisconnectDelegate = null;
			m_OnAcceptClientDelegate = null;
		}
	}

	// Summary:
	//     Defines an event provider.
	internal sealed partial class IvcproMediaGateEvents_EventProvider : IvcproMediaGateEvents_Event, System.IDisposable
	{
		/// <summary>
		/// The source object as a connection-point container, used only by Init.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Helpers for all four events share this list; removing the last entry of any kind
		/// releases the connection point.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Finds the connection point for this provider's event interface and starts an empty
		/// helper list.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;

			// Identifier of the event interface looked up on the container.
			System.Guid tmp_guid = new System.Guid(new byte[16]
				{
					0xd7,0xa6,0xbb,0xfc,0x68,0x7b,0x1e,0x43,0xb0,0xce,0xba,0x5b,0xff,0xd5,0x4b,0x4c,
				});
			m_ConnectionPointContainer.FindConnectionPoint(ref tmp_guid, out pCP);
			m_ConnectionPoint = (System.Runtime.InteropServices.ComTypes.IConnectionPoint)pCP;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		/// Each added handler gets its own helper and its own Advise cookie.
		/// </summary>
		public void add_OnReceiveText(IvcproMediaGateEvents_OnReceiveTextEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();

				IvcproMediaGateEvents_SinkHelper tmp_sinkHelper = new IvcproMediaGateEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(tmp_sinkHelper, out cookie);
				tmp_sinkHelper.m_dwCookie = cookie;
				tmp_sinkHelper.m_OnReceiveTextDelegate = value;
				m_aEventSinkHelpers.Add(tmp_sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes at most one matching helper; repeated adds of the same delegate need repeated
		/// removes.
		/// </summary>
		public void remove_OnReceiveText(IvcproMediaGateEvents_OnReceiveTextEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int helperCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < helperCount; ++i)
					{
						IvcproMediaGateEvents_SinkHelper helper = (IvcproMediaGateEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (helper.m_OnReceiveTextDelegate != null && helper.m_OnReceiveTextDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);

							if (helperCount <= 1)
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
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Stores the handler in the connect slot of a new, separately advised helper.
		/// </summary>
		public void add_OnClientConnect(IvcproMediaGateEvents_OnClientConnectEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();

				IvcproMediaGateEvents_SinkHelper tmp_sinkHelper = new IvcproMediaGateEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(tmp_sinkHelper, out cookie);
				tmp_sinkHelper.m_dwCookie = cookie;
				tmp_sinkHelper.m_OnClientConnectDelegate = value;
				m_aEventSinkHelpers.Add(tmp_sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Matches on the connect slot only, then unadvises that helper's cookie.
		/// </summary>
		public void remove_OnClientConnect(IvcproMediaGateEvents_OnClientConnectEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int helperCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < helperCount; ++i)
					{
						IvcproMediaGateEvents_SinkHelper helper = (IvcproMediaGateEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (helper.m_OnClientConnectDelegate != null && helper.m_OnClientConnectDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);

							if (helperCount <= 1)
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
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Stores the handler in the disconnect slot of a new helper after Advise returns its
		/// cookie.
		/// </summary>
		public void add_OnClientDisconnect(IvcproMediaGateEvents_OnClientDisconnectEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();

				IvcproMediaGateEvents_SinkHelper tmp_sinkHelper = new IvcproMediaGateEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(tmp_sinkHelper, out cookie);
				tmp_sinkHelper.m_dwCookie = cookie;
				tmp_sinkHelper.m_OnClientDisconnectDelegate = value;
				m_aEventSinkHelpers.Add(tmp_sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Searches the disconnect slot; helperCount is taken before removal and decides whether to
		/// release.
		/// </summary>
		public void remove_OnClientDisconnect(IvcproMediaGateEvents_OnClientDisconnectEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int helperCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < helperCount; ++i)
					{
						IvcproMediaGateEvents_SinkHelper helper = (IvcproMediaGateEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (helper.m_OnClientDisconnectDelegate != null && helper.m_OnClientDisconnectDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);

							if (helperCount <= 1)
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
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// The accept handler receives a ref flag through its helper, so its answer reaches the
		/// source.
		/// </summary>
		public void add_OnAcceptClient(IvcproMediaGateEvents_OnAcceptClientEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();

				IvcproMediaGateEvents_SinkHelper tmp_sinkHelper = new IvcproMediaGateEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(tmp_sinkHelper, out cookie);
				tmp_sinkHelper.m_dwCookie = cookie;
				tmp_sinkHelper.m_OnAcceptClientDelegate = value;
				m_aEventSinkHelpers.Add(tmp_sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes the first accept registration equal to value and releases the connection point
		/// if it was the only helper.
		/// </summary>
		public void remove_OnAcceptClient(IvcproMediaGateEvents_OnAcceptClientEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int helperCount = m_aEventSinkHelpers.Count;
					for (int i = 0; i < helperCount; ++i)
					{
						IvcproMediaGateEvents_SinkHelper helper = (IvcproMediaGateEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (helper.m_OnAcceptClientDelegate != null && helper.m_OnAcceptClientDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);

							if (helperCount <= 1)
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
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Casts and stores the container; no connection point is requested yet.
		/// </summary>
		public IvcproMediaGateEvents_EventProvider(object container)
		{
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
		}
		/// <summary>
		/// Runs the finalizer's cleanup now and stops the garbage collector from running it again.
		/// </summary>
		public void Dispose()
		{
			Finalize();
			System.GC.SuppressFinalize(this);
		}
	}
	/// <summary>
	/// Sink for the wave events; its two handlers take no arguments and return nothing to the
	/// caller.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class IvcproWaveRiffEvents_SinkHelper : IvcproWaveRiffEvents
	{
		public IvcproWaveRiffEvents_OnDataAvailableEventHandler m_OnDataAvailableDelegate;
		public IvcproWaveRiffEvents_OnStreamIsDoneEventHandler m_OnStreamIsDoneDelegate;
		/// <summary>
		/// Cookie from Advise, kept so that this registration can later be dropped with Unadvise.
		/// </summary>
		public int m_dwCookie;
		/// <summary>
		/// Does nothing when no delegate is set, so a helper created for the other event ignores
		/// this one.
		/// </summary>
		public void OnDataAvailable()
		{
			if (m_OnDataAvailableDelegate != null)
				m_OnDataAvailableDelegate();
		}
		public void OnStreamIsDone()
		{
			if (m_OnStreamIsDoneDelegate != null)
				m_OnStreamIsDoneDelegate();
		}
		/// <summary>
		/// Starts with cookie 0 and both delegates null until code that registers the helper fills
		/// them in.
		/// </summary>
		internal IvcproWaveRiffEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_OnDataAvailableDelegate = null;
			m_OnStreamIsDoneDelegate = null;
		}
	}
}
