/*
 * Static log, configuration and region list, reachable anywhere as App members.
 */
using System.Collections.Generic;

namespace QUASAREN
{
	public partial class App
	{
		public static Log Log = new Log();
		public static Config Config = new Config();
		public static List<VRegion> Regions = new List<VRegion>();
	}
}
