/*
 * Defines the key-press argument object, holding the key as a short, and the handler delegate type
 * used by AxMessageBrowser's OnKeyPress event.
 */
using System.Drawing.Design;

using System.Windows.Forms;
using AxTELMETIA;
using TELMETIA;

namespace AxTELMETIA
{
	public class IMessageBrowserEvents_OnKeyPressEvent
	{
		public short key;

		public IMessageBrowserEvents_OnKeyPressEvent(short key)
		{
			this.key = key;
		}
	}

	public delegate void IMessageBrowserEvents_OnKeyPressEventHandler(object sender, IMessageBrowserEvents_OnKeyPressEvent e);
}
