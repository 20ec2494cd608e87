/*
 * Exposes three read-only properties, each returning a two-element string array that pairs a name
 * with its lowercase form followed by a period.
 */
using System;

namespace DevExpress.UserSkins
{
    public class XtraThemes
    {
        public XtraThemes()
        {
        }

        public string[] SkinInfo1
        {
            // Each read builds a new array, so changing a returned array never affects later
            // reads.
            get { return new String[] { "PurpleHaze", "purplehaze." }; }
        }
        public string[] SkinInfo2
        {
            get { return new String[] { "GreenPlace", "greenplace." }; }
        }
        public string[] SkinInfo3
        {
            get { return new String[] { "Red Wine", "red wine." }; }
        }
    }
}
