// Stand-in for DevExpress skins and look-and-feel (Skins, LookAndFeel, UserSkins, XtraSplashScreen): keeps the names callers register and choose.
using System;
using System.Collections.Generic;
using System.Reflection;
using System.Windows.Forms;

namespace DevExpress.Skins
{
    public partial class SkinManager
    {
        static readonly SkinManager _default = new SkinManager();
        readonly List<Assembly> _assemblies = new List<Assembly>();
        public static SkinManager Default { get { return _default; } }
        public static bool AllowFormSkins { get; private set; }
        public static void EnableFormSkins() { AllowFormSkins = true; }
        public IList<Assembly> RegisteredAssemblies { get { return _assemblies; } }
        public void RegisterAssembly(Assembly assembly) { if (!_assemblies.Contains(assembly)) _assemblies.Add(assembly); }
    }
}

namespace DevExpress.UserSkins
{
    public static partial class BonusSkins
    {
        public static void Register() { DevExpress.Skins.SkinManager.Default.RegisterAssembly(typeof(BonusSkins).Assembly); }
    }
}

namespace DevExpress.LookAndFeel
{
    public enum LookAndFeelStyle { Flat, UltraFlat, Style3D, Office2003, Skin }

    public partial class UserLookAndFeel
    {
        static readonly UserLookAndFeel _default = new UserLookAndFeel();
        public static UserLookAndFeel Default { get { return _default; } }
        public string SkinName { get; set; }
        public LookAndFeelStyle Style { get; set; }
        public bool UseWindowsXPTheme { get; set; }
        public bool UseDefaultLookAndFeel { get; set; }
        /// <summary>
        /// This only records the skin name, and no control changes how it is drawn, while
        /// DevExpress repaints its controls with the chosen skin.
        /// </summary>
        public void SetSkinStyle(string skinName) { SkinName = skinName; Style = LookAndFeelStyle.Skin; }
        public void SetStyle(LookAndFeelStyle style, bool useWindowsXPTheme, bool useDefaultLookAndFeel)
        {
            Style = style; UseWindowsXPTheme = useWindowsXPTheme; UseDefaultLookAndFeel = useDefaultLookAndFeel;
        }
    }

    public static partial class LookAndFeelHelper
    {
        /// <summary>Repaints the open forms so they show the current look and feel.</summary>
        public static void ForceDefaultLookAndFeelChanged() { foreach (Form form in Application.OpenForms) form.Refresh(); }
    }
}

namespace DevExpress.XtraSplashScreen
{
    public partial class SplashScreenManager
    {
        /// <summary>
        /// useFadeIn and useFadeOut are dropped, where DevExpress uses them to fade the splash form
        /// in and out.
        /// </summary>
        public SplashScreenManager(Form parentForm, Type splashFormType, bool useFadeIn, bool useFadeOut)
        {
            ParentForm = parentForm; SplashFormType = splashFormType;
        }
        public Form ParentForm { get; private set; }
        public Type SplashFormType { get; private set; }
    }
}
