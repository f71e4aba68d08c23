/*
 * Routes each IMessagesListEvents method to a matching delegate field that other code assigns.
 * Each method invokes its own delegate only when that field is set, so an event with no delegate
 * does nothing. The constructor starts the cookie at zero and every delegate at null.
 */
using System.Runtime.InteropServices;

namespace TELMETIA
{
	/// <summary>
	/// ClassInterfaceType.None stops COM from generating a class interface, so COM clients reach
	/// this object only through the interfaces it implements.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class IMessagesListEvents_SinkHelper : IMessagesListEvents
	{
		public int m_dwCookie;
		public IMessagesListEvents_OnActivateEventHandler m_OnActivateDelegate;
		public IMessagesListEvents_OnClickEventHandler m_OnClickDelegate;
		public IMessagesListEvents_OnCreateEventHandler m_OnCreateDelegate;
		public IMessagesListEvents_OnDblClickEventHandler m_OnDblClickDelegate;
		public IMessagesListEvents_OnDestroyEventHandler m_OnDestroyDelegate;
		public IMessagesListEvents_OnDeactivateEventHandler m_OnDeactivateDelegate;
		public IMessagesListEvents_OnKeyPressEventHandler m_OnKeyPressDelegate;
		public IMessagesListEvents_OnPaintEventHandler m_OnPaintDelegate;

		public void OnActivate()
		{
			if (m_OnActivateDelegate != null) m_OnActivateDelegate();
		}

		public void OnClick()
		{
			if (m_OnClickDelegate != null) m_OnClickDelegate();
		}

		public void OnCreate()
		{
			if (m_OnCreateDelegate != null) m_OnCreateDelegate();
		}

		public void OnDblClick()
		{
			if (m_OnDblClickDelegate != null) m_OnDblClickDelegate();
		}

		public void OnDestroy()
		{
			if (m_OnDestroyDelegate != null) m_OnDestroyDelegate();
		}

		public void OnDeactivate()
		{
			if (m_OnDeactivateDelegate != null) m_OnDeactivateDelegate();
		}

		/// <summary>
		/// key is passed by ref, so a value the delegate writes into it goes back to whoever raised
		/// OnKeyPress.
		/// </summary>
		public void OnKeyPress(ref short key)
		{
			if (m_OnKeyPressDelegate != null) m_OnKeyPressDelegate(ref key);
		}

		public void OnPaint()
		{
			if (m_OnPaintDelegate != null) m_OnPaintDelegate();
		}

		/// <summary>
		/// Internal, so only code in this assembly can create the sink.
		/// </summary>
		internal IMessagesListEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_OnActivateDelegate = null;
			m_OnClickDelegate = null;
			m_OnCreateDelegate = null;
			m_OnDblClickDelegate = null;
			m_OnDestroyDelegate = null;
			m_OnDeactivateDelegate = null;
			m_OnKeyPressDelegate = null;
			m_OnPaintDelegate = null;
		}

	}
}
