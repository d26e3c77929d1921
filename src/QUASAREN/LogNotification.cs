/*
 * Shared brushes for log text: black for normal, red for critical, green for good.
 */
using System.Windows.Media;

namespace QUASAREN
{
	public abstract class LogNotification
	{
		public static Brush Normal = Brushes.Black;
		public static Brush Critical = Brushes.Red;
		public static Brush Good = Brushes.Green;
	}
}
