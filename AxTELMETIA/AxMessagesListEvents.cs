/*
 * Packages the key code from a messages-list OnKeyPress notification as a short, and declares the
 * delegate type that handlers of that notification must match.
 */
using System.Runtime.InteropServices;
using System.Drawing.Design;

using System.Windows.Forms;
using AxTELMETIA;
using TELMETIA;

namespace AxTELMETIA
{
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public class IMessagesListEvents_OnKeyPressEvent
	{
		public short key;

		public IMessagesListEvents_OnKeyPressEvent(short key)
		{
			this.key = key;
		}
	}

	public delegate void IMessagesListEvents_OnKeyPressEventHandler(object sender, IMessagesListEvents_OnKeyPressEvent e);
}
