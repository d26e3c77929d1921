/*
 * Holds one shared instance of each value converter in public static fields, so parameters and
 * bindings reuse the same object; MuxEthernetPort, for example, passes
 * Convertors.EthCountersConvertor to a counters parameter. The class is abstract and its
 * constructor protected, so it is not created directly. All use goes through the static members,
 * which are created once when the type is first initialized.
 */
using System.Windows.Controls;
using System.Windows.Media;
using QUASAREN.ValueConvertors;

namespace QUASAREN
{
    public abstract class Convertors
    {
        protected Convertors()
        {
        }

        /// <summary>
        /// The initializer sets a yellow highlight brush, so every user of this shared instance
        /// gets the same highlight.
        /// </summary>
        public static ActualToBackgroundConverter ActualToBackgroundConverter = new ActualToBackgroundConverter
        {
            HighlightBrush = Brushes.Yellow
        };

        #region Public Static Fields

        /// <summary>
        /// None of these fields is readonly. Assigning a new converter to one replaces it for every
        /// later reader.
        /// </summary>
        public static IPConverter IPConverter = new IPConverter();
        public static RstpEnabledConverter RstpEnabledConverter = new RstpEnabledConverter();
        public static TimeZoneConverter TimeZoneConverter = new TimeZoneConverter();
        public static UptimeConverter UptimeConverter = new UptimeConverter();
        public static MacConverter MacConverter = new MacConverter();
        public static VisibilityConverter VisibilityConverter = new VisibilityConverter();
        public static RstpPriorityConverter RstpPriorityConverter = new RstpPriorityConverter();
        public static RstpBridgePriorityConverter RstpBridgePriorityConverter = new RstpBridgePriorityConverter();
        public static RstpForwardDelayConverter RstpForwardDelayConverter = new RstpForwardDelayConverter();
        public static RstpHelloTimeConverter RstpHelloTimeConverter = new RstpHelloTimeConverter();
        public static RstpMaxAgeConverter RstpMaxAgeConverter = new RstpMaxAgeConverter();
        public static SynchroPeriodConverter SynchroPeriodConverter = new SynchroPeriodConverter();
        public static PriorityModeConveter PriorityModeConveter = new PriorityModeConveter();
        public static ReportLevelConverter ReportLevelConverter = new ReportLevelConverter();
        public static StatusConverter StatusConverter = new StatusConverter();
        public static EthernetStatusConverter EthernetStatusConverter = new EthernetStatusConverter();
        public static E1StatusConverter E1StatusConverter = new E1StatusConverter();
        public static RSBaudRateConverter RSBaudRateConverter = new RSBaudRateConverter();
        public static RSStopBitsConverter RSStopBitsConverter = new RSStopBitsConverter();
        public static EthCountersConvertor EthCountersConvertor = new EthCountersConvertor();

        #endregion
    }
}
