// Stand-in members the main screen needs beyond the shared stand-ins (see stubs/Controls).
using System;
using System.ComponentModel;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors
{
    public partial class ComboBoxEdit
    {
        /// <summary>Raised before the list drops down; a handler may cancel it.</summary>
        public event CancelEventHandler QueryPopUp;

        protected override void OnDropDown(EventArgs e)
        {
            var args = new CancelEventArgs();
            QueryPopUp?.Invoke(this, args);
            base.OnDropDown(e);
        }
    }

    public partial class CalcEdit
    {
        /// <summary>A click on an editor button: raised together with ButtonPressed.</summary>
        public event ButtonPressedEventHandler ButtonClick
        {
            add { ButtonPressed += value; }
            remove { ButtonPressed -= value; }
        }
    }
}
