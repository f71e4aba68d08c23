/*
 * Wraps the key code reported by a mailbox-list OnKeyPress notification in an argument object, and
 * declares the handler delegate that receives it with its sender.
 */
using System.Runtime.InteropServices;
using System.Drawing.Design;

using System.Windows.Forms;
using AxTELMETIA;
using TELMETIA;

namespace AxTELMETIA
{
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public class IMailboxesListEvents_OnKeyPressEvent
	{
		public short key;

		public IMailboxesListEvents_OnKeyPressEvent(short key)
		{
			this.key = key;
		}
	}

	public delegate void IMailboxesListEvents_OnKeyPressEventHandler(object sender, IMailboxesListEvents_OnKeyPressEvent e);
}
