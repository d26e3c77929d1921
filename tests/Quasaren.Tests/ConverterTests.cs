/*
 * Calls the shared converters in Convertors directly, with the invariant culture, and checks them
 * against tables. The tables hold pairs that must map both ways, values that only map forward,
 * values coming back from the screen, converters that must refuse ConvertBack, and the brushes for
 * port and device states. Each TheoryData table feeds one theory, so a new case is a new row.
 */
using System;
using System.Globalization;
using System.Net;
using System.Windows;
using System.Windows.Data;
using System.Windows.Media;
using QUASAREN;
using Xunit;

// The converters as the parameters and settings pages use them (Convertors' shared instances):
// device value -> shown value, and back.
public class ConverterTests
{
    /// <summary>
    /// No converter parameter is passed and the culture is fixed, so the results don't depend on
    /// the machine running the tests.
    /// </summary>
    static object To(IValueConverter c, object v) { return c.Convert(v, typeof(object), null, CultureInfo.InvariantCulture); }
    static object Back(IValueConverter c, object v) { return c.ConvertBack(v, typeof(object), null, CultureInfo.InvariantCulture); }

    // Device value and shown value that turn into each other both ways.
    public static TheoryData<IValueConverter, object, object> BothWays => new TheoryData<IValueConverter, object, object>
    {
        { Convertors.IPConverter, IPAddress.Parse("192.168.1.20"), "192.168.1.20" },
        { Convertors.RstpEnabledConverter, 1, true },
        { Convertors.RstpEnabledConverter, 0, false },
        { Convertors.RstpPriorityConverter, 0, 0 },
        { Convertors.RstpPriorityConverter, 240, 15 },
        { Convertors.RstpBridgePriorityConverter, 32768, 8 },
        { Convertors.RstpBridgePriorityConverter, 61440, 15 },
        { Convertors.RstpForwardDelayConverter, 4, 0 },
        { Convertors.RstpForwardDelayConverter, 30, 26 },
        { Convertors.RstpHelloTimeConverter, 1, 0 },
        { Convertors.RstpMaxAgeConverter, 40, 34 },
        { Convertors.SynchroPeriodConverter, 0, 0 },
        { Convertors.SynchroPeriodConverter, 30, 30 },
        { Convertors.RSBaudRateConverter, 1200, 0 },
        { Convertors.RSBaudRateConverter, 9600, 3 },
        { Convertors.RSBaudRateConverter, 115200, 7 },
        { Convertors.RSStopBitsConverter, 5, 1 },
        { Convertors.RSStopBitsConverter, 2, 2 },
        { Convertors.PriorityModeConveter, 48, 3 },
        { Convertors.TimeZoneConverter, -12, 0 },
    };

    /// <summary>
    /// The rows fit simple rules. RstpPriority: device = shown × 16 (240 → 15). Bridge priority: ×
    /// 4096 (61440 → 15). Forward delay: shown + 4 (30 → 26). Hello time: shown + 1. Time zone:
    /// shown − 12. Baud rate: a position in a list (1200 → 0, 115200 → 7).
    /// </summary>
    [Theory, MemberData(nameof(BothWays))]
    public void Converts_both_ways(IValueConverter c, object device, object shown)
    {
        // Boxed values compare by type as well as value, so an int row must stay an int; a long
        // 240 would not equal an int result.
        Assert.Equal(shown, To(c, device));
        Assert.Equal(device, Back(c, shown));
    }

    // Values outside a list, and the converters that lose or reshape information.
    public static TheoryData<IValueConverter, object, object> OneWay => new TheoryData<IValueConverter, object, object>
    {
        { Convertors.SynchroPeriodConverter, 31, -1 },
        { Convertors.RSBaudRateConverter, 300, -1 },
        { Convertors.PriorityModeConveter, 0, 4 },
        { Convertors.RSStopBitsConverter, 7, 2 },
        { Convertors.RstpEnabledConverter, 2, true },
        { Convertors.ReportLevelConverter, 3, true },
        { Convertors.ReportLevelConverter, 2, false },
        { Convertors.MacConverter, "\u0000\u001a\u002b\u003c\u004d\u00fe", "00:1A:2B:3C:4D:FE" },
        { Convertors.MacConverter, "unknown value", "unknown value" },
        { Convertors.UptimeConverter, 9000000L, "1 days 1 hours 0 mins" },
        { Convertors.UptimeConverter, 5999, "0 mins" },
        { Convertors.VisibilityConverter, true, Visibility.Visible },
        { Convertors.VisibilityConverter, false, Visibility.Collapsed },
        { Convertors.ActualToBackgroundConverter, false, Brushes.Yellow },
        { Convertors.ActualToBackgroundConverter, true, Brushes.Transparent },
    };

    /// <summary>
    /// A device value outside a list gives -1 (synchro period 31, baud 300), and some values
    /// collapse (ReportLevel 3 → true, 2 → false). MacConverter writes each character as two
    /// upper-case hex digits joined by colons and leaves other text as it is. The uptime rows fit
    /// hundredths of a second: 9000000 is 90000 s, one day and one hour, and 5999 is under a
    /// minute.
    /// </summary>
    [Theory, MemberData(nameof(OneWay))]
    public void Converts(IValueConverter c, object device, object shown)
    {
        Assert.Equal(shown, To(c, device));
    }

    // What comes back from the screen: a half-typed address or no selection leaves the parameter
    // as it is; lossy lists give their fixed value.
    public static TheoryData<IValueConverter, object, object> FromScreen => new TheoryData<IValueConverter, object, object>
    {
        { Convertors.IPConverter, "192.168.", Binding.DoNothing },
        { Convertors.SynchroPeriodConverter, -1, Binding.DoNothing },
        { Convertors.RSBaudRateConverter, -1, Binding.DoNothing },
        { Convertors.RSBaudRateConverter, 8, Binding.DoNothing },
        { Convertors.PriorityModeConveter, 4, 0 },
        { Convertors.RSStopBitsConverter, 2, 2 },
        { Convertors.ReportLevelConverter, true, 1 },
    };

    /// <summary>
    /// -1 (nothing selected) and 8 (one past 115200's position 7) give Binding.DoNothing, as a
    /// half-typed address does. PriorityMode position 4 writes 0, the reverse of its forward row 0
    /// → 4.
    /// </summary>
    [Theory, MemberData(nameof(FromScreen))]
    public void Converts_back(IValueConverter c, object shown, object device)
    {
        // Binding.DoNothing is one shared object, so only that exact sentinel passes.
        Assert.Equal(device, Back(c, shown));
    }

    public static TheoryData<IValueConverter> ShowOnly => new TheoryData<IValueConverter>
    {
        Convertors.MacConverter, Convertors.EthCountersConvertor, Convertors.EthernetStatusConverter,
        Convertors.E1StatusConverter, Convertors.StatusConverter, Convertors.UptimeConverter,
        Convertors.VisibilityConverter, Convertors.ActualToBackgroundConverter,
    };

    /// <summary>
    /// Assert.Throws demands exactly NotSupportedException; passing null shows that the throw
    /// happens for any value.
    /// </summary>
    [Theory, MemberData(nameof(ShowOnly))]
    public void Show_only_converters_refuse_to_convert_back(IValueConverter c)
    {
        Assert.Throws<NotSupportedException>(() => Back(c, null));
    }

    // Port tile colours: the device's int or the status the monitoring sets.
    public static TheoryData<IValueConverter, object, Brush> PortBrushes => new TheoryData<IValueConverter, object, Brush>
    {
        { Convertors.EthernetStatusConverter, 0, Brushes.LightGray },
        { Convertors.EthernetStatusConverter, EthernetStatus.PowerDown, Brushes.LightGray },
        { Convertors.EthernetStatusConverter, EthernetStatus.PowerDown | EthernetStatus.PowerUp, Brushes.LightGray },
        { Convertors.EthernetStatusConverter, EthernetStatus.PowerUp | EthernetStatus.LinkDown, Brushes.Pink },
        { Convertors.EthernetStatusConverter, (int)(EthernetStatus.PowerUp | EthernetStatus.LinkUp), Brushes.LightGreen },
        { Convertors.E1StatusConverter, E1Status.Listen | E1Status.ERROR, Brushes.LightGray },
        { Convertors.E1StatusConverter, (int)(E1Status.lRAI | E1Status.ERROR), Brushes.Yellow },
        { Convertors.E1StatusConverter, E1Status.ERROR, Brushes.Pink },
        { Convertors.E1StatusConverter, E1Status.LocalLoop | E1Status.Test, Brushes.Lime },
        { Convertors.E1StatusConverter, E1Status.Test, Brushes.MediumSpringGreen },
        { Convertors.E1StatusConverter, 0, Brushes.LightGreen },
    };

    /// <summary>
    /// PowerDown decides the colour even with PowerUp set. On E1 ports, Listen outranks ERROR, lRAI
    /// with ERROR gives Yellow instead of Pink, and LocalLoop with Test gives Lime. Enum values and
    /// their int casts must give the same brush.
    /// </summary>
    [Theory, MemberData(nameof(PortBrushes))]
    public void Port_status_gives_its_brush(IValueConverter c, object status, Brush brush)
    {
        // The converter must return the shared Brushes instance, not an equal new brush.
        Assert.Same(brush, To(c, status));
    }

    [Theory]
    [InlineData(DeviceStatus.Offline, "DeviceOfflineBrush")]
    [InlineData(DeviceStatus.Connected, "DeviceConnectedBrush")]
    [InlineData(DeviceStatus.Disconnected, "DeviceDisconnectedBrush")]
    [InlineData(DeviceStatus.DISABLE, "DeviceDisconnectedBrush")]
    public void Device_status_gives_the_application_brush(DeviceStatus status, string key)
    {
        // StatusConverter returns an App resource. The App constructor registers, under each key,
        // a SolidColorBrush whose ToString is that key, so the text names the resource; DISABLE
        // shares Disconnected's brush.
        Assert.Equal(key, To(Convertors.StatusConverter, status).ToString());
    }

    [Fact]
    public void Counter_text_becomes_one_row_a_line()
    {
        // Blank lines make no row and each row is trimmed, so " TX packets 7" loses its leading
        // space.
        Assert.Equal(new[] { "RX packets 10", "TX packets 7" }, (string[])To(Convertors.EthCountersConvertor, "RX packets 10\r\n\r\n TX packets 7\n"));
    }
}
