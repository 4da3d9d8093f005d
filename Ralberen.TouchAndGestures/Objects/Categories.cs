/*
 * Builds the list of Outlook store categories for one item, with applied entries at the front and
 * the rest after them. It also keeps a name array with applied names first and the other names
 * sorted. The constructor reads the item's comma-separated text and the store's categories.
 * AddCategory and RemoveCategory then keep ItemCategories and each entry's button state in step,
 * and CategoryString reads the active entries back as text.
 */
using System;
using System.Collections;
using System.Linq;
using Microsoft.Office.Interop.Outlook;
using DevExpress.XtraBars;
using DevExpress.XtraEditors;
using AddinExpress.OL;

namespace Ralberen.TouchAndGestures.Objects
{
	public sealed class Categories : ArrayList
	{
		#region Private Variables
		string categorystring;
		internal object[] AllCategoriesSorted;
		#endregion Private Variables

		#region Constructor
		/// <summary>
		/// Any exception here is logged, and the object keeps whatever entries were added before
		/// it.
		/// </summary>
		internal Categories(Store currentstore, string itemcategories)
		{
			try
			{
				CategoryString = itemcategories;
				AllCategories = currentstore.Categories;
				LastPageIndex=1;

				// Null text means nothing is applied, so every store category is added as an
				// unapplied entry.
				if (itemcategories != null)
				{
					char delim = ',';
					string[] sitemcategories = itemcategories.Split(delim);

					if (ItemCategories == null) ItemCategories = new ArrayList();
					foreach (string cat in sitemcategories) ItemCategories.Add(cat.Trim());

					// Matching is case-insensitive, so "work" on the item keeps the store's "Work"
					// out of this first pass.
					foreach (Microsoft.Office.Interop.Outlook.Category osCategory in AllCategories)
					{
						//Add each store category that is not applied to the mail item.
						bool exists = false;

						foreach (string itemcategory in ItemCategories)
						{
							if (itemcategory.ToUpper() == osCategory.Name.ToUpper())
							{
								exists = true;
								break;
							}
						}
						if (!exists)
						{
							Category cat = new Category(osCategory, false);
							this.Add(cat);
						}
					}
				}
				else foreach (Microsoft.Office.Interop.Outlook.Category category in AllCategories)
					{
						Category cat = new Category(category, false);
						this.Add(cat);
					}

				// At this point the list holds only unapplied entries, so the sorted array holds
				// only their names.
				AllCategoriesSorted = new object[this.Count];

				int i = 0;
				foreach (Category category in this)
				{
					AllCategoriesSorted[i] = category.Name;
					i++;
				}
				Array.Sort(AllCategoriesSorted);

				if (itemcategories != null)
				{
					object[] movetoend = new object[ItemCategories.Count];
					int j = 0;
					foreach (String itemcategory in ItemCategories)
					{
						foreach (Microsoft.Office.Interop.Outlook.Category category in AllCategories)
						{
							// Each match is inserted at index 0, so applied entries end up at the
							// front in reverse item order, while movetoend keeps item order; item
							// names with no store category are skipped.
							if (category.Name.ToLower() == itemcategory.ToLower())
							{
								Category cat = new Category(category, true);
								this.Insert(0, cat);
								movetoend[j] = cat.Name;
								// Only names that match a store category are counted and placed.
								j++;
							}
						}
					}

					object[] temp = new object[this.Count];
					try
					{
						// Sorted unapplied names start at index j, leaving the front slots for
						// applied names; e.g. 2 applied and 5 others gives a 7-slot array with
						// names at 2..6.
						Array.Copy(AllCategoriesSorted, 0, temp, j, AllCategoriesSorted.Length);
						Array.Copy(movetoend, 0, temp, 0, j);
						AllCategoriesSorted = temp;
					}
					catch { }
				}
			}
			catch (System.Exception ex)
			{
				AddinModule.CurrentInstance.Logger.UnknownError(ex, true, "Ralberen.TouchAndGestures.Objects.Categories.Categories(): ");
			}
		}
		#endregion Constructor

		#region Internal Methods
		/// <summary>
		/// Marks an existing entry as applied. The match is case-sensitive and stops at the first
		/// hit, and the name is appended to ItemCategories even when no entry matches.
		/// </summary>
		internal void AddCategory(string name)
		{
			try
			{
				if (ItemCategories == null) ItemCategories = new ArrayList();
				ItemCategories.Add(name);

				foreach (Category category in this)
				{
					if (category.Name == name)
					{
						category.CategoryButton.Checked = true;
						category.Active = true;
						category.CategoryButton.ItemInMenuAppearance.Normal.BackColor = System.Drawing.Color.LightSalmon;
						break;
					}
				}
			}
			catch (System.Exception ex)
			{
				AddinModule.CurrentInstance.Logger.UnknownError(ex, true, "Ralberen.TouchAndGestures.Objects.Categories.AddCategory(): ");
			}
		}

		/// <summary>
		/// Returns the first entry whose name matches exactly, case included, or null when none
		/// does.
		/// </summary>
		internal Category GetCategory(string name)
		{
			Category cat = null;

			foreach (Category category in this)
			{
				if (category.Name == name)
				{
					cat = category;
					break;
				}
			}
			return cat;
		}

		/// <summary>
		/// The name must already be in ItemCategories, since IndexOf gives -1 otherwise and
		/// RemoveAt throws; only its first occurrence is removed.
		/// </summary>
		internal void RemoveCategory(string name)
		{
			if (ItemCategories == null) return;

			ItemCategories.RemoveAt(ItemCategories.IndexOf(name));

			foreach (Category category in this)
			{
				if (category.Name == name)
				{
					category.CategoryButton.Checked = false;
					category.Active = false;
					category.CategoryButton.ItemInMenuAppearance.Normal.BackColor = System.Drawing.Color.White;
					break;
				}
			}
		}
		#endregion Internal Methods

		#region Internal Properties
		internal Microsoft.Office.Interop.Outlook.Categories AllCategories { get; set; }

		internal string CategoryString
		{
			// Ignores any set value and rebuilds from active entries joined by semicolons; with A
			// and B active it returns "A;B", and with none it returns an empty string.
			get
			{
			categorystring = "";
			foreach (Category cat in this)
			{
				if (cat.Active)
				{
					if (categorystring == "") categorystring = cat.Name;
						else categorystring += ";" + cat.Name;
				}
			}
			return categorystring;
			}
			set { categorystring = value; }
		}

		internal ArrayList ItemCategories
		{
			get;
			set;
		}

		internal int LastPageIndex { get; set; }
		#endregion Internal Properties
	}

	public class CustomComparer : IComparer
	{
		/// <summary>
		/// Uses the rules of the culture that is current when the instance is created.
		/// </summary>
		private Comparer _comparer = new Comparer(System.Globalization.CultureInfo.CurrentCulture);

		public int Compare(object x, object y)
		{
			return _comparer.Compare(x, y);
		}
	}
}
