/*
 * Shares two mutable font colors across the program through static fields.
 */
using Microsoft.VisualBasic;
using System.Drawing;
using System.Windows.Forms;

namespace FenreRo
{
	internal static class modFontColors
	{
		
		/// <summary>
		/// Both start as Color.Empty until some caller assigns them.
		/// </summary>
		public static System.Drawing.Color myDefaultFontColor;
		public static System.Drawing.Color myHighlightFontColor;
	}
}
