/*
 * Carries the key code of a folder-tree OnKeyPress notification, as a short, to handlers of the
 * matching delegate, which also receive the sender.
 */
using System.Runtime.InteropServices;
using System.Drawing.Design;

using System.Windows.Forms;
using AxTELMETIA;
using TELMETIA;

namespace AxTELMETIA
{
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public class IFoldersTreeEvents_OnKeyPressEvent
	{
		public short key;

		public IFoldersTreeEvents_OnKeyPressEvent(short key)
		{
			this.key = key;
		}
	}

	public delegate void IFoldersTreeEvents_OnKeyPressEventHandler(object sender, IFoldersTreeEvents_OnKeyPressEvent e);
}
