/*
 * Derives the colors a category bar paints with from an ambient display, or from the system
 * Control and ControlText colors when no display is given. GetAmbientColors supplies an enabled, a
 * degraded and a text color. ApplyAmbientToButton writes them into a ColorButton scheme, and
 * CopyButtonColors copies colors between schemes. Both skip any color whose ContentFlags bit is
 * set, so colors marked as chosen by the user are kept.
 */
using System;
using System.Drawing;
using System.Drawing.Text;
using System.Windows.Forms;
using Microsoft.Win32;
using DravoTec.WinForms;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.CategBar
{
	internal class ColorHelper
	{
		internal static Color DarkColor(Color clr)
		{
			return ControlPaint.Dark(clr);
		}



		internal static Color DarkDarkColor(Color clr)
		{
			return ControlPaint.DarkDark(clr);
		}


		internal static Color LightColor(Color clr)
		{
			return ControlPaint.Light(clr);
		}


		internal static Color LightLightColor(Color clr)
		{
			return ControlPaint.LightLight(clr);
		}


		internal static void GetAmbientColors(IAmbientDisplay ad, out Color enabled, out Color disabled, out Color controlFont)
		{
			if(ad == null)
			{
				// With no ambient display, the degraded color is a darker shade of the system
				// Control color.
				enabled = Color.FromKnownColor(KnownColor.Control);
				disabled = DarkColor(enabled);
				controlFont = Color.FromKnownColor(KnownColor.ControlText);
			}
			else
			{
				enabled = ad.GetElementColor(ElementColor.AmbientBackColor);
				disabled = ad.GetElementColor(ElementColor.AmbientBackColorDegraded);
				controlFont = ad.GetElementColor(ElementColor.AmbientForeColor);
			}
		}



		internal static void ApplyAmbientToButton(IAmbientDisplay ad, ColorButton scheme, ColorButton newColors)
		{
			Color enabled;
			Color disabled;
			Color iconBack;
			Color controlText;



			//
			// Get the default values of the colors
			//
			GetAmbientColors(ad, out enabled, out disabled, out controlText);
			// Light gets a lighter shade of the enabled color. Each flag bit below guards one
			// color (Header Face, Padding Text, Frame ActiveText, Footer Dark, Glow ActiveFace,
			// Shadow Light), and a color is overwritten only when its bit is clear.
			iconBack = LightColor(enabled);



			//
			// Setup user colors
			// 
			if((newColors.Flags & ContentFlags.Header) == 0)
				scheme.Face = enabled;
			
			if((newColors.Flags & ContentFlags.Padding) == 0)
				scheme.Text = controlText;

			if((newColors.Flags & ContentFlags.Frame) == 0)
				scheme.ActiveText = controlText;

			if((newColors.Flags & ContentFlags.Footer) == 0)
				scheme.Dark = disabled;

			if((newColors.Flags & ContentFlags.Glow) == 0)
				scheme.ActiveFace = enabled;

			if((newColors.Flags & ContentFlags.Shadow) == 0)
				scheme.Light = iconBack;


			// The scheme takes over the new flags, so later calls keep treating the same colors as
			// user-set.
			scheme.Flags = newColors.Flags;
		}



		internal static void CopyButtonColors(ColorButton dst, ColorButton src)
		{
			// The flags come from dst, so the colors dst marks as its own are kept. Face,
			// ActiveFace, Dark and Light are taken from src, while Text and ActiveText are not
			// copied.
			ContentFlags f = dst.Flags;

			//
			// Retrieve flags from scheme
			//
			if((f & ContentFlags.Header) == 0)
				dst.Face = src.Face;
			if((f & ContentFlags.Glow) == 0)
				dst.ActiveFace = src.ActiveFace;
			if((f & ContentFlags.Footer) == 0)
				dst.Dark = src.Dark;
			if((f & ContentFlags.Shadow) == 0)
				dst.Light = src.Light;


			dst.Flags = f;
		}
	}
}
