/*
 * Receives IFoldersTreeEvents calls and relays each one to the matching delegate field, doing
 * nothing when that field is null. Every delegate starts null and the cookie starts at zero, so
 * events are ignored until handlers are assigned.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using stdole;

namespace TELMETIA
{
	/// <summary>
	/// ClassInterfaceType.None keeps COM from generating a class interface, so COM callers see the
	/// object only through the interfaces it implements.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class IFoldersTreeEvents_SinkHelper : IFoldersTreeEvents
	{
		public IFoldersTreeEvents_OnActivateEventHandler m_OnActivateDelegate;

		public IFoldersTreeEvents_OnClickEventHandler m_OnClickDelegate;

		public IFoldersTreeEvents_OnCreateEventHandler m_OnCreateDelegate;

		public IFoldersTreeEvents_OnDblClickEventHandler m_OnDblClickDelegate;

		public IFoldersTreeEvents_OnDestroyEventHandler m_OnDestroyDelegate;

		public IFoldersTreeEvents_OnDeactivateEventHandler m_OnDeactivateDelegate;

		public IFoldersTreeEvents_OnKeyPressEventHandler m_OnKeyPressDelegate;

		public IFoldersTreeEvents_OnPaintEventHandler m_OnPaintDelegate;

		/// <summary>
		/// Set to zero on construction; nothing in this class reads or changes it afterward.
		/// </summary>
		public int m_dwCookie;

		public void OnActivate()
		{
			if (m_OnActivateDelegate != null)
			{
				m_OnActivateDelegate();
			}
		}

		public void OnClick()
		{
			if (m_OnClickDelegate != null)
			{
				m_OnClickDelegate();
			}
		}

		public void OnCreate()
		{
			if (m_OnCreateDelegate != null)
			{
				m_OnCreateDelegate();
			}
		}

		public void OnDblClick()
		{
			if (m_OnDblClickDelegate != null)
			{
				m_OnDblClickDelegate();
			}
		}

		public void OnDestroy()
		{
			if (m_OnDestroyDelegate != null)
			{
				m_OnDestroyDelegate();
			}
		}

		public void OnDeactivate()
		{
			if (m_OnDeactivateDelegate != null)
			{
				m_OnDeactivateDelegate();
			}
		}

		public void OnKeyPress(ref short key)
		{
			if (m_OnKeyPressDelegate != null)
			{
				// The key is passed by reference, so a value the handler assigns replaces the
				// caller's key once the call returns.
				m_OnKeyPressDelegate(ref key);
			}
		}

		public void OnPaint()
		{
			if (m_OnPaintDelegate != null)
			{
				m_OnPaintDelegate();
			}
		}

		/// <summary>
		/// Internal, so only code in this assembly can create the helper.
		/// </summary>
		internal IFoldersTreeEvents_SinkHelper()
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
