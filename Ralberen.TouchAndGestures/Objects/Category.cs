/*
 * Wraps an Outlook category together with an active flag and an optional DevExpress check button.
 * ColorName strips the "olCategoryColor" prefix from the category's color enum name, so
 * olCategoryColorRed gives "Red".
 */
using System;
using System.Drawing;
using Microsoft.Office.Interop.Outlook;
using DevExpress.XtraBars;

namespace Ralberen.TouchAndGestures.Objects
{
    class Category
    {
        #region "Properties"

        internal bool Active { get; set; }

        internal BarCheckItem CategoryButton { get; set; }

        internal string ColorName
        {
            get
            {
                if (OLCategory != null)
                    return OLCategory.Color.ToString().Replace("olCategoryColor", "");
                else
                    return "";
            }
        }

        internal string Name { get; set; }

        internal Microsoft.Office.Interop.Outlook.Category OLCategory { get; set; }

        #endregion

        #region "Constructor"

        internal Category(Microsoft.Office.Interop.Outlook.Category olcategory, bool active)
        {
            // A null category leaves Name and OLCategory null, and ColorName then returns an empty
            // string.
            if (olcategory != null)
            {
                Name = olcategory.Name;
                OLCategory = olcategory;
            }

            Active = active;
        }

        #endregion
    }
}
