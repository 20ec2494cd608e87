// Stand-in for ComponentFactory.Krypton.Toolkit: KryptonForm is a plain Form; a palette keeps the XML it imports.
using System.IO;
using System.Windows.Forms;
using System.Xml;

namespace ComponentFactory.Krypton.Toolkit
{
    public partial class KryptonForm : Form { }

    public partial class KryptonPalette
    {
        public XmlDocument Document { get; private set; }
        public void Import(byte[] data)
        {
            var doc = new XmlDocument();
            using (var stream = new MemoryStream(data)) doc.Load(stream);
            Document = doc;
        }
    }

    public partial class KryptonManager
    {
        static KryptonPalette _global;
        public KryptonPalette GlobalPalette { get { return _global; } set { _global = value; } }
    }
}
