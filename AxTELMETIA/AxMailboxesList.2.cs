using System.Drawing.Design;

using System.Windows.Forms;
using AxTELMETIA;
using TELMETIA;

namespace AxTELMETIA
{
}
