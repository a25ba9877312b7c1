/*
 * Tracks the chart's built-in palette as an index, persists it, and converts between short palette
 * names and the pipe-separated names given to the chart's Palette property. The static list holds
 * the five built-in palettes twice, first with a folder prefix and then bare, and lookups fold
 * both forms onto slots 0 to 4. LoadFromChart and SavePaletteIfDirty read the index from the
 * chart, and RefreshPalette pushes the name list to the container and applies the index back.
 */
using System;
using System.Reflection;
using System.Windows.Forms;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Financial.Internal
{
	/// <summary>
	/// Encapsulates the set of palettes which could be applied to financial chart.
	/// </summary>
	public class Palettes : IPersistable
	{
		#region static part

		/// <summary>
		/// Index 1 is the default slot, Default.Business.
		/// </summary>
		private enum Defaults
		{
			NoValue = -1,
			Index = 1
		};

		private Financial m_owner;
		private int m_paletteIndx;
		private bool m_restoring;
		private static string[] m_paletteList;
		private static string[] m_paletteNamesCached;

		#endregion

		#region constructors
		/// <summary>
		/// Creates a Palettes instance.
		/// </summary>
		public Palettes()
		{
			m_paletteIndx = (int)Defaults.Index;
			m_restoring = false;
			// Static yet reassigned by each constructor; the second half must keep the first
			// half's order for the modulo lookup in FindPaletteIndex.
			m_paletteList = new string[]{"Monochrome.Monochrome",
										 "Default.Business", "Default.Market", "Default.Trade",
										 "DravoTec7.DravoTec7",
										 "Monochrome", "Business", "Market", "Trade",
										 "DravoTec7"};
		}

		internal Palettes(Financial owner) : this()
		{
			m_owner = owner;
		}

		#endregion

		#region properties

		private static string[] PaletteNames
		{
			get
			{
				if (m_paletteNamesCached == null)
				{
					m_paletteNamesCached = new string[]{string.Empty, string.Empty, string.Empty, string.Empty, string.Empty,
														   "DravoTec6.EarthTones", "DravoTec6.ModernBusiness",
														   "DarkPastels.Pastels", "Vivid", "Nature.Adventure",
														   "DravoTec6.Windows", "DravoTec6.DravoTec6"};

					// Only the first five slots are generated, one per built-in palette; the rest
					// are fixed names, and the array is built once and reused.
					for (int i = 0; i < m_paletteList.Length / 2; i++)
					{
						m_paletteNamesCached[i] = AppendAssemblyName(m_paletteList[i]);
					}
				}

				return m_paletteNamesCached;
			}
		}
		#endregion

		#region helper methods
		private static string AppendAssemblyName(string s)
		{
			string palette = "";

			string name = Assembly.GetExecutingAssembly().FullName;
			int pos = name.IndexOf(',');
			if (pos != -1)
			{
				name = name.Substring(0, pos);
			}

			pos = s.IndexOf('.');

			if (pos != -1)
			{
				palette = s.Substring(pos + 1);
				s = s.Substring(0, pos);
			}
			else
			{
				palette = s;
			}

			// With an executing assembly named Asm, "Default.Business" becomes
			// "Asm|Asm.Palettes|Default.pal|Business" and "Monochrome" becomes
			// "Asm|Asm.Palettes|Monochrome.pal|Monochrome".
			s = string.Format("{0}|{0}.Palettes|{1}.pal|{2}", name, s, palette);

			return s;
		}

		private static string UnmakeName(string serializedString)
		{
			string[] names = serializedString.Split('|');
			if (names.Length < 3)
			{
				return string.Empty;
			}
			else if (names.Length != 4)
			{
				return names[2].Substring(0, names[2].IndexOf('.'));
			}
			else
			{
				return names[2].Substring(0, names[2].IndexOf('.') + 1) + names[3];
			}
		}

		private void SetupPaletteIndex(string paletteName)
		{
			m_paletteIndx = FindPaletteIndex(UnmakeName(paletteName));
		}

		private static int FindPaletteIndex(string paletteName)
		{
			for (int i = 0; i < m_paletteList.Length; i++)
			{
				if (m_paletteList[i] == paletteName)
				{
					// Folds both halves onto one slot: "Business" at 6 gives 6 % 5 = 1, the same
					// as "Default.Business".
					return i % (m_paletteList.Length / 2);
				}
			}

			return (int)Defaults.NoValue;
		}

		private void UpdatePalettes()
		{
			if (!m_owner.IsAttached)
			{
				return;
			}

			m_owner.Container.PaletteNames = PaletteNames;
		}

		private void SetupPals(int paletteIdx)
		{
			// Only the built-in slots from the first half of the palette list are applied; NoValue
			// and anything higher leave the chart palette untouched.
			if (paletteIdx < 0 || paletteIdx >= m_paletteList.Length / 2)
			{
				return;
			}

			m_owner.AttachedChart.Palette = PaletteNames[paletteIdx];
		}

		private void SetPaletteByIndex()
		{
			SetupPals(m_paletteIndx);
		}
		#endregion

		#region methods
		internal void Attach(Financial owner)
		{
			m_owner = owner;
		}

		internal void ResetPaletteIndex()
		{
			m_paletteIndx = (int)Defaults.Index;
		}

		internal static string ResolvePaletteName(string s)
		{
			int pos = FindPaletteIndex(s);
			if (pos != (int)Defaults.NoValue)
			{
				return AppendAssemblyName(m_paletteList[pos]);
			}

			return s;
		}

		/// <summary>
		/// The first call after a load only clears the restoring flag, so the palette is not
		/// re-read then.
		/// </summary>
		internal void SavePaletteIfDirty()
		{
			if (m_restoring)
			{
				m_restoring = false;
				return;
			}

			// The index is only re-read when the chart reports its palette as worth serializing;
			// an unrecognized name sets NoValue.
			if (m_owner.Chart.ShouldSerializePalette())
			{
				SetupPaletteIndex(m_owner.AttachedChart.Palette);
			}
		}

		internal void ReleaseState()
		{
		}

		internal void RefreshPalette()
		{
			UpdatePalettes();
			SetPaletteByIndex();
		}

		internal void LoadFromChart()
		{
			SetupPaletteIndex(m_owner.Chart.Palette);
			m_owner.Container.PaletteNames = null;
		}
		#endregion

		#region IPersistable Members
		void IPersistable.Serialize(bool saving, IPersistBase io)
		{
			io.Serialize("PaletteIndx", ref m_paletteIndx, (int)Defaults.Index);

			// Set after reading so the next SavePaletteIfDirty call is skipped once.
			m_restoring = !saving;
		}
		#endregion

	} // Palettes
}
