using System;
using System.Collections.Generic;
using System.ComponentModel.Design;
using System.Drawing;
using System.Globalization;
using System.Reflection;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace DravoTec.Designer
{
	/// <summary>
	/// Window helpers of the designer, done through Windows Forms itself (no Windows DLL is called),
	/// so they work for the windows of this process.
	/// </summary>
	internal static class NativeMethods
	{
		static readonly Dictionary<IntPtr, Graphics> windowGraphics = new Dictionary<IntPtr, Graphics>();

		internal static IntPtr GetActiveWindow()
		{
			Form form = Form.ActiveForm;
			return form == null ? IntPtr.Zero : form.Handle;
		}

		internal static void GetWindowRect(IntPtr handle, ref NativePoint rect)
		{
			Control control = Control.FromHandle(handle);
			if (control == null)
				return;
			Rectangle bounds = control.Parent == null ? control.Bounds : control.Parent.RectangleToScreen(control.Bounds);
			rect.X = bounds.X;
			rect.Y = bounds.Y;
		}

		/// <summary>A device context of the window (the area that Windows Forms draws in).</summary>
		internal static IntPtr GetWindowDC(IntPtr handle)
		{
			Graphics g = Graphics.FromHwnd(handle);
			IntPtr dc = g.GetHdc();
			lock (windowGraphics)
				windowGraphics[dc] = g;
			return dc;
		}

		internal static void ReleaseDC(IntPtr handle, IntPtr dc)
		{
			Graphics g;
			lock (windowGraphics)
			{
				if (!windowGraphics.TryGetValue(dc, out g))
					return;
				windowGraphics.Remove(dc);
			}
			g.ReleaseHdc(dc);
			g.Dispose();
		}

		/// <summary>
		/// The color lightened toward white; it keeps weight/255 of its distance from white.
		/// </summary>
		internal static Color Lighten(Color color, int weight)
		{
			return Color.FromArgb(255 - (255 - color.R) * weight / 255,
				255 - (255 - color.G) * weight / 255,
				255 - (255 - color.B) * weight / 255);
		}
	}

	/// <summary>Top-left corner of a window, in screen coordinates.</summary>
	internal struct NativePoint
	{
		public int X;
		public int Y;
	}

	/// <summary>
	/// The head of the structure that comes with WM_NCCALCSIZE: the window's proposed rectangle.
	/// </summary>
	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential)]
	internal struct NcCalcSizeParams
	{
		public NativeRect Proposed;
	}

	/// <summary>A rectangle by its edges.</summary>
	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential)]
	internal struct NativeRect
	{
		public int Left;
		public int Top;
		public int Right;
		public int Bottom;
	}

	/// <summary>
	/// Conversions of persisted text and dates, type resolution and window state, for the designer.
	/// </summary>
	internal static class DateTimeHelper
	{
		/// <summary>A persisted boolean: "True"/"False" (any case) or "1"/"0".</summary>
		internal static void ParseBoolean(string text, out bool value)
		{
			value = string.Compare(text, bool.TrueString, true, CultureInfo.InvariantCulture) == 0 || text == "1";
		}

		/// <summary>A persisted point: its first two integers, as in "{X=3,Y=4}" or "3, 4".</summary>
		internal static Point ParsePoint(string text)
		{
			MatchCollection numbers = Regex.Matches(text, @"-?\d+");
			if (numbers.Count < 2)
				return Point.Empty;
			return new Point(int.Parse(numbers[0].Value, CultureInfo.InvariantCulture), int.Parse(numbers[1].Value, CultureInfo.InvariantCulture));
		}

		/// <summary>A persisted color: a color name, "#AARRGGBB" or an HTML color such as "#RRGGBB".</summary>
		internal static Color ParseColor(string text)
		{
			if (!text.StartsWith("#"))
				return Color.FromName(text);
			if (text.Length == 9)
				return Color.FromArgb(int.Parse(text.Substring(1), NumberStyles.HexNumber, CultureInfo.InvariantCulture));
			return ColorTranslator.FromHtml(text);
		}

		internal static double ToOADate(DateTime value)
		{
			return value.ToOADate();
		}

		internal static DateTime FromDouble(double value)
		{
			return DateTime.FromOADate(value);
		}

		/// <summary>True when the assembly has the same version as this designer.</summary>
		internal static bool IsCurrentBuild(Assembly assembly)
		{
			return assembly.GetName().Version == typeof(DateTimeHelper).Assembly.GetName().Version;
		}

		/// <summary>
		/// The type through the designer's type resolution service when there is one, else by its
		/// assembly-qualified name, else from the main assembly; null when none has it.
		/// </summary>
		internal static Type ResolveType(string typeName, string assemblyName, ITypeResolutionService resolutionService, Assembly mainAssembly)
		{
			Type type = null;
			if (resolutionService != null)
				type = resolutionService.GetType(typeName, false);
			if (type == null && assemblyName != null)
				type = Type.GetType(typeName + ", " + assemblyName, false);
			if (type == null && mainAssembly != null)
				type = mainAssembly.GetType(typeName, false);
			return type;
		}

		internal static bool IsIconic(IntPtr handle)
		{
			Form form = Control.FromHandle(handle) as Form;
			return form != null && form.WindowState == FormWindowState.Minimized;
		}

		internal static void OpenIcon(IntPtr handle)
		{
			Form form = Control.FromHandle(handle) as Form;
			if (form != null)
				form.WindowState = FormWindowState.Normal;
		}

		internal static void SetForegroundWindow(IntPtr handle)
		{
			Form form = Control.FromHandle(handle) as Form;
			if (form != null)
				form.Activate();
		}
	}
}
