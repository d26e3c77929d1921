/*
 * Declares the application's routed UI commands as static properties, each created once by the
 * static constructor with its display text, a command name and, for most map and file actions, a
 * default keyboard shortcut. Elements that raise or handle a command must use these shared
 * instances, since WPF matches a routed command by object identity and not by its name. The
 * commands fall into two groups: editing and file actions that carry gestures, and the device,
 * port and region operations in the region below, which carry none.
 */
using System.Windows.Input;

namespace QUASAREN
{
    /// <summary>
    /// Holds only static members and serves as the owner type passed to every command it creates.
    /// </summary>
    public class Commands
    {
        /// <summary>
        /// Runs once, before the first access to any property below, so every command exists before
        /// a menu or binding reads it; a new command needs both a property and an assignment here,
        /// or it stays null.
        /// </summary>
        static Commands()
        {
            // Arguments are display text, command name, owner type and gesture list; a menu item
            // with no header of its own shows the display text. Insert alone, with no modifier
            // key, is the shortcut for adding a multiplexer.
            AddMux = new RoutedUICommand("Добавить мультиплексор", "AddMux", typeof(Commands), new InputGestureCollection() { new KeyGesture(Key.Insert) });
        
            AddDevice = new RoutedUICommand("Добавить устройство", "AddDevice", typeof(Commands), new InputGestureCollection() { new KeyGesture(Key.I, ModifierKeys.Control) });
            // The third KeyGesture argument is the gesture's display string, here Delete; AddMux
            // and AddDevice pass none, so their display string stays empty.
            Delete = new RoutedUICommand("Удалить устройство", "Delete", typeof(Commands), new InputGestureCollection() { new KeyGesture(Key.Delete, ModifierKeys.None, "Delete") });

            SelectAll = new RoutedUICommand("Выделить все", "SelectAll", typeof(Commands), new InputGestureCollection() { new KeyGesture(Key.A, ModifierKeys.Control, "Select All") });

            ShowLog = new RoutedUICommand("Лог", "ShowLog", typeof(Commands), new InputGestureCollection() { new KeyGesture(Key.L, ModifierKeys.Control, "Log") });

            // Settings uses its display text as its command name as well, as do About and most
            // operation commands below, so names here are not unique keys.
            Settings = new RoutedUICommand("Настройки приложения", "Настройки приложения", typeof(Commands), new InputGestureCollection() { new KeyGesture(Key.P, ModifierKeys.Control, "Settings") });

            // About has no gesture collection, so no keyboard shortcut raises it.
            About = new RoutedUICommand("Информация", "Информация", typeof(Commands));
            FindDevice = new RoutedUICommand("Поиск устройства", "FindDevice", typeof(Commands), new InputGestureCollection() { new KeyGesture(Key.F, ModifierKeys.Control, "Find") });
            // FindNextDevice shows the same text as FindDevice; the two differ only by their
            // shortcut, Ctrl+F versus F3.
            FindNextDevice = new RoutedUICommand("Поиск устройства", "FindNextDevice", typeof(Commands), new InputGestureCollection() { new KeyGesture(Key.F3, ModifierKeys.None, "FindNext") });
            New = new RoutedUICommand("Новая карта", "New", typeof(Commands), new InputGestureCollection() { new KeyGesture(Key.N, ModifierKeys.Control, "New") });
            Open = new RoutedUICommand("Открыть", "Open", typeof(Commands), new InputGestureCollection() { new KeyGesture(Key.O, ModifierKeys.Control, "Open") });
            Save = new RoutedUICommand("Сохранить", "Save", typeof(Commands), new InputGestureCollection() { new KeyGesture(Key.S, ModifierKeys.Control, "Save") });
            Background = new RoutedUICommand("Фоновый рисунок карты", "Background", typeof(Commands), new InputGestureCollection() { new KeyGesture(Key.B, ModifierKeys.Control, "Background") });

            // Key.Add and Key.Subtract are the numeric keypad plus and minus keys, so zooming uses
            // Ctrl with those keypad keys, not the main-row keys.
            ZoomIn = new RoutedUICommand("Увеличить", "ZoomIn", typeof(Commands),
                new InputGestureCollection() { new KeyGesture(Key.Add, ModifierKeys.Control, "ZoomIn") });
            ZoomOut = new RoutedUICommand("Уменьшить", "ZoomOut", typeof(Commands),
                new InputGestureCollection() { new KeyGesture(Key.Subtract, ModifierKeys.Control, "ZoomOut") });
            #region Операции

            // From here on no command gets a gesture; each is raised only by an element that uses
            // it as its Command or by code that executes it.
            Online = new RoutedUICommand("Online", "Online", typeof(Commands));
            Listen = new RoutedUICommand("Listen", "Listen", typeof(Commands));

            LposUpdate = new RoutedUICommand("Обновление ПО", "Обновление ПО", typeof(Commands));

            CreateRegion = new RoutedUICommand("Создать регион", "Создать регион", typeof(Commands));
            ShowRegion = new RoutedUICommand("Раскрыть регион", "Раскрыть регион", typeof(Commands));
            HideRegion = new RoutedUICommand("Свернуть регион", "Свернуть регион", typeof(Commands));

            // E1ModePowerDown and EthernetModePowerDown have equal text and name but are separate
            // instances, so a handler bound to one is not triggered by the other.
            E1ModePowerDown = new RoutedUICommand("Power Down", "Power Down", typeof(Commands));
            // E1ModeListen shares its text and name with Listen yet stays a distinct command with
            // its own bindings.
            E1ModeListen = new RoutedUICommand("Listen", "Listen", typeof(Commands));
            E1ModeTest = new RoutedUICommand("Test", "Test", typeof(Commands));
            E1ModeLocalLoop = new RoutedUICommand("Local Loop", "Local Loop", typeof(Commands));

            EthernetModePowerDown = new RoutedUICommand("Power Down", "Power Down", typeof(Commands));
            EthernetModeTrunk = new RoutedUICommand("Trunk", "Trunk", typeof(Commands));
            EthernetModeMulti = new RoutedUICommand("Multi", "Multi", typeof(Commands));
            EthernetModeAccess = new RoutedUICommand("Access", "Access", typeof(Commands));
            EthernetModeQinQ = new RoutedUICommand("QinQ", "QinQ", typeof(Commands));

            PortStats = new RoutedUICommand("Статистика работы", "Статистика работы", typeof(Commands));

            AddToRegion = new RoutedUICommand("Добавить в регион", "Добавить в регион", typeof(Commands));
            RemoveFromRegion = new RoutedUICommand("Удалить из региона", "Удалить из региона", typeof(Commands));
            TelnetSession = new RoutedUICommand("Telnet сессия", "Telnet сессия", typeof(Commands));
            Properties = new RoutedUICommand("Настройка", "Настройка", typeof(Commands));
            Reset = new RoutedUICommand("Перезагрузить", "Перезагрузить", typeof(Commands));
            DeviceImage = new RoutedUICommand("Фоновый рисунок", "Фоновый рисунок", typeof(Commands));
            DeleteDeviceImage = new RoutedUICommand("Убрать фоновый рисунок", "Убрать фоновый рисунок", typeof(Commands));
            // The login and password default commands keep English names that differ from their
            // display text, unlike the device commands just above.
            LoginDefaultCommand = new RoutedUICommand("Логин по умолчанию", "LoginDefault", typeof(Commands));
            PasswordDefaultCommand = new RoutedUICommand("Пароль по умолчанию", "PasswordDefault", typeof(Commands));
            

            #endregion    
        }
        /// <summary>
        /// Every property has a private setter and is assigned only in the static constructor, so
        /// all readers share the same instance for the life of the process.
        /// </summary>
        public static RoutedUICommand AddToRegion { get; private set; }
        public static RoutedUICommand RemoveFromRegion { get; private set; }
        public static RoutedUICommand TelnetSession { get; private set; }
        public static RoutedUICommand Properties { get; private set; }
        public static RoutedUICommand Reset { get; private set; }
        public static RoutedUICommand DeviceImage { get; private set; }
        public static RoutedUICommand DeleteDeviceImage { get; private set; }
        public static RoutedUICommand LoginDefaultCommand { get; private set; }
        public static RoutedUICommand PasswordDefaultCommand { get; private set; }

        public static RoutedUICommand New { get; private set; }
        public static RoutedUICommand Open { get; private set; }
        public static RoutedUICommand Save { get; private set; }
        public static RoutedUICommand Background { get; private set; }

        public static RoutedUICommand ZoomIn { get; private set; }
        public static RoutedUICommand ZoomOut { get; private set; }
        public static RoutedUICommand AddDevice { get; private set; }
        public static RoutedUICommand AddMux { get; private set; }
        public static RoutedUICommand Delete { get; private set; }
        public static RoutedUICommand SelectAll { get; private set; }
        public static RoutedUICommand FindDevice { get; private set; }
        public static RoutedUICommand FindNextDevice { get; private set; }
        public static RoutedUICommand ShowLog { get; private set; }
        public static RoutedUICommand Settings { get; private set; }
        public static RoutedUICommand About { get; private set; }

        #region Операции
        public static RoutedUICommand Online { get; private set; }
        public static RoutedUICommand Listen { get; private set; }
        public static RoutedUICommand LposUpdate { get; private set; }
        public static RoutedUICommand CreateRegion { get; private set; }
        public static RoutedUICommand ShowRegion { get; private set; }
        public static RoutedUICommand HideRegion { get; private set; }
        public static RoutedUICommand E1ModePowerDown { get; private set; }
        public static RoutedUICommand E1ModeListen { get; private set; }
        public static RoutedUICommand E1ModeTest { get; private set; }
        public static RoutedUICommand E1ModeLocalLoop { get; private set; }
        public static RoutedUICommand EthernetModePowerDown { get; private set; }
        public static RoutedUICommand EthernetModeTrunk { get; private set; }
        public static RoutedUICommand EthernetModeMulti { get; private set; }
        public static RoutedUICommand EthernetModeAccess { get; private set; }
        public static RoutedUICommand EthernetModeQinQ { get; private set; }
        public static RoutedUICommand PortStats { get; private set; }
        #endregion
    }
}
