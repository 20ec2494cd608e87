// Stand-in members the notes, find/replace and editor screens need beyond the shared stand-ins (see stubs/Controls).
using System.ComponentModel;

namespace DevExpress.XtraEditors
{
    public partial class GroupControl : ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
    }
}
