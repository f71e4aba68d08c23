/*
 * Receives mailbox-list event callbacks through IMailboxesListEvents and forwards each one to its
 * matching public delegate field. Fields start null, so a callback with no handler assigned does
 * nothing. Instances can only be created inside this assembly.
 */
using System.Runtime.InteropServices;

namespace TELMETIA
{
	/// <summary>
	/// FHidden hides the class from type-library browsers, and ClassInterfaceType.None exposes only
	/// the implemented event interface, not a generated class interface.
	/// </summary>
	[TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
	public sealed class IMailboxesListEvents_SinkHelper : IMailboxesListEvents
	{
		public IMailboxesListEvents_OnActivateEventHandler m_OnActivateDelegate;

		public IMailboxesListEvents_OnClickEventHandler m_OnClickDelegate;

		public IMailboxesListEvents_OnCreateEventHandler m_OnCreateDelegate;

		public IMailboxesListEvents_OnDblClickEventHandler m_OnDblClickDelegate;

		public IMailboxesListEvents_OnDestroyEventHandler m_OnDestroyDelegate;

		public IMailboxesListEvents_OnDeactivateEventHandler m_OnDeactivateDelegate;

		public IMailboxesListEvents_OnKeyPressEventHandler m_OnKeyPressDelegate;

		public IMailboxesListEvents_OnPaintEventHandler m_OnPaintDelegate;

		public IMailboxesListEvents_OnMailboxChangeEventHandler m_OnMailboxChangeDelegate;

		public IMailboxesListEvents_OnListChangeEventHandler m_OnListChangeDelegate;

		/// <summary>
		/// Set to zero by the constructor; no method here reads or changes it afterwards.
		/// </summary>
		public int m_dwCookie;

		public void OnActivate()
		{
			// Checking for null turns an unassigned handler into a no-op instead of a
			// NullReferenceException.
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

		/// <summary>
		/// key is passed by reference, so a value the handler writes back reaches the caller; with
		/// no handler, key comes back unchanged.
		/// </summary>
		public void OnKeyPress(ref short key)
		{
			if (m_OnKeyPressDelegate != null)
			{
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

		public void OnMailboxChange()
		{
			if (m_OnMailboxChangeDelegate != null)
			{
				m_OnMailboxChangeDelegate();
			}
		}

		public void OnListChange()
		{
			if (m_OnListChangeDelegate != null)
			{
				m_OnListChangeDelegate();
			}
		}

		/// <summary>
		/// All delegates start null, so no event reaches code until a field is assigned.
		/// </summary>
		internal IMailboxesListEvents_SinkHelper()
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
			m_OnMailboxChangeDelegate = null;
			m_OnListChangeDelegate = null;
		}
	}
}
