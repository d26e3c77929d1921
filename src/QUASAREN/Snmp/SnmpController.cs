/*
 * Runs the application's SNMP traffic from two background loops and from direct calls.
 * Monitoring() starts a thread that, every SnmpTimeout seconds, polls each configured device and,
 * if requested, sends the scan write. Traps() opens the trap session and starts a thread that logs
 * link traps from known devices and adds newly announced multiplexers through the UI dispatcher.
 * SNMPReadWrite serializes callers on one lock and splits parameters into batches. For each batch
 * it relies on ReadWriteSNMPWithErrorsSkipping to resend past bindings the device rejects, then
 * copies read values and visibility back into the Parameter objects.
 */
using System;
using System.Net;
using System.Net.NetworkInformation;
using System.Collections.Generic;
using System.Windows;

namespace QUASAREN.Snmp
{
    /// <summary>Контроллер работы с устройствами по SNMP</summary>
    public static class SnmpController
    {
        #region Locks

        /// <summary>Объектная блокировка</summary>
        private static readonly object lockObject = new object();

        #endregion

        #region Mutable fields

        /// <summary>Менеджер сессии приема трапов</summary>
        public static ManagerSession trapsSession;

        #endregion

        #region Properties

        /// <summary>Получать ли трапы</summary>
        public static Boolean IsListenTraps { get; set; }

        /// <summary>Нужно ли отправлять опросы на устройства</summary>
        public static Boolean IsMonitoring { get; set; }

        /// <summary>Идет ли сканирование сети в данный момент</summary>
        public static Boolean isScanning { get; set; }

        #endregion

        /// <summary>
        /// Sends one write per local address to the scan address of the settings (broadcast by
        /// default); the value written is that local address.
        /// The result of SNMPReadWrite is ignored, so a failed send is not reported.
        /// </summary>
        public static void Scanning()
        {
            // The machine's own host name is resolved, and one write is sent for each address in
            // the returned list.
            IPHostEntry hostInfo = Dns.GetHostEntry(Dns.GetHostName());
            foreach (IPAddress ip in hostInfo.AddressList)
            {
                Parameter parameter = new Parameter("pScan", typeof(IPAddress), new uint[] { 1, 3, 6, 1, 4, 1, 18, 2, 1, 3, 6 }, ip);
                // ScanAddress is parsed on every pass, so a setting that is not a valid address
                // makes IPAddress.Parse throw out of Scanning.
                SNMPReadWrite(IPAddress.Parse(Properties.Settings.Default.ScanAddress), new List<Parameter> { parameter }, Rights.Write);
            }
        }

        /// <summary>Обновление параметров приборов</summary>
        private static void Update()
        {
            // Runs for the life of the thread started by Monitoring(). Both flags are re-read on
            // each cycle, so clearing them pauses the work without ending the thread.
            for (; ; )
            {
                if (IsMonitoring)
                {
                    // An InvalidOperationException from a device or from the enumeration ends this
                    // pass early; the remaining devices wait for the next cycle.
                    try
                    {
                        foreach (Device device in App.Config.Devices)
                        {
                            device.Monitoring();
                        }
                    }
                    catch (InvalidOperationException) { }
                }
                // Scanning happens only inside this loop, so isScanning has no effect until
                // Monitoring() has started the thread.
                if(isScanning)
                {
                    SnmpController.Scanning();
                }
                // SnmpTimeout is in seconds; e.g. 5 gives a 5000 ms pause between passes.
                System.Threading.Thread.Sleep(Properties.Settings.Default.SnmpTimeout * 1000);
            }
        }

        /// <summary>Удалить все устройства</summary>
        public static void DeleteAll()
        {
            ((MainWindow)Application.Current.MainWindow).DeleteCommand_Executed(null,null);
        }

        /// <summary>Проверка добавлено ли устройство в сеть</summary>
        /// <param name="ip">IP устройства</param>
        /// <returns>Да\нет</returns>
        static Boolean IsMonitoringDevice(IPAddress ip)
        {
            // Matches on IP alone, unlike the Contains checks used when a device is added.
            foreach (Device device in App.Config.Devices)
            {
                if (device.IP.Equals(ip)) return true;
            }
            return false;
        }

        /// <summary>Просмотр полученных трапов</summary>
        private static void ListenTraps()
        {
            // Each trap is read with trap[1] as the sender's address, trap[2] as the trap ID and
            // trap[5] as its variable list.
            for (; ; )
            {
                if (IsListenTraps)
                {
                    Universal trap = trapsSession.GetTrap();
                    if (trap != null)
                    {
                        Int16 snmpTrapID = Convert.ToInt16(trap[2].Value);
                        // IDs 2 and 3 are logged as link down and link up, but only for senders
                        // already in the configuration; traps from other senders are dropped.
                        if ((snmpTrapID == 2) || (snmpTrapID == 3))
                        {
                            IPAddress ip = IPAddress.Parse(trap[1].ToString());
                            if (IsMonitoringDevice(ip))
                            {
                                // The OID of the first variable picks the port kind, and its value
                                // gives the port number used in the log text.
                                String port = trap[5][0][0].ToString().Contains("4.1.18") ? "E1" : "Ethernet"; //Проверка на номер OID порта
                                String num = trap[5][0][1].ToString();

                                if (snmpTrapID == 2)
                                    App.Log.Add(LogLevel.Link, String.Format("Устройство {0}, {1} порт {2} - link down trap", ip, port, num), LogNotification.Critical);
                                else
                                    App.Log.Add(LogLevel.Link, String.Format("Устройство {0}, {1} порт {2} - link up trap", ip, port, num), LogNotification.Good);
                            }
                        }
                        // For ID 0 the code asks the sender for its configuration. If that
                        // succeeds and no equal device exists, a Mux is built from the returned
                        // Ethernet mask and E1 count and then added.
                        if (snmpTrapID == 0)
                        {
                            Int64 ethMask;
                            Int32 e1Num;
                            IPAddress IPCCU = IPAddress.Parse(trap[1].ToString());
                            if (Mux.GetConfiguration(IPCCU, out ethMask, out e1Num))
                            {
                                Mux mux = new Mux(IPCCU, ethMask, e1Num);
                                if (!App.Config.Devices.Contains(mux))
                                {
                                    // MainWindow belongs to the UI thread, so the add is queued on
                                    // its dispatcher. The wait returns after at most one second,
                                    // whether or not the add has run, and the 50 ms sleep follows.
                                    Application.Current.Dispatcher.BeginInvoke(new AddDeviceDelegate(AddDevice), new object[] { mux }).Wait(new TimeSpan(0, 0, 1));
                                    System.Threading.Thread.Sleep(50);
                                }
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Signature used to queue AddDevice on the dispatcher from the trap thread.
        /// </summary>
        private delegate void AddDeviceDelegate(Mux mux);

        /// <summary>Добавление мультиплексора</summary>
        /// <param name="mux">Добавляемый мультиплексор</param>
        public static void AddDevice(Mux mux)
        {
            ((MainWindow)Application.Current.MainWindow).AddDevice(mux);
        }

        private delegate void DeleteAllDelegate();

        /// <summary>Запуск мониторинга устройств</summary>
        public static void Monitoring()
        {
            // The flag is set before the thread starts, so the first pass already polls. Each call
            // starts another thread running Update.
            IsMonitoring = true;
            System.Threading.Thread thr = new System.Threading.Thread(Update);
            thr.Name = "Monitoring";
            // As a background thread it does not keep the process alive once the foreground
            // threads end.
            thr.IsBackground = true;
            thr.Start();
        }

        /// <summary>Запуск просмотра трапов</summary>
        public static void Traps()
        {
            // The session must exist before IsListenTraps is set and the thread starts, because
            // ListenTraps calls trapsSession.GetTrap() as soon as the flag is true.
            trapsSession = new ManagerSession();
            IsListenTraps = true;
            System.Threading.Thread thr = new System.Threading.Thread(ListenTraps);
            thr.Name = "Traps";
            thr.IsBackground = true;
            thr.Start();
        }

        /// <summary>Задать значения</summary>
        /// <param name="u">Массив параметров</param>
        /// <param name="session">Сессия</param>
        /// <param name="rights">Права</param>
        /// <returns>Массив параметров</returns>
        private static Universal[] ReadWriteSNMPWithErrorsSkipping(Universal[] u, ManagerSession session, Rights rights)
        {
            // Returns one slot per input binding: either the matching response binding, or null
            // for a binding that was rejected, came back with a different OID or could not be
            // read. The whole result is null when two sends of one request get no response.
            int len = u.Length; 

            int begin = 0; 
            Universal[] result = new Universal[len]; 
            Universal[] response;
            // Each round resends the bindings from begin onward. When the device flags binding k
            // of that request, the bindings before it come from the response, k is set to null and
            // the next round starts just after it. E.g. with 5 bindings and error index 3 on the
            // first send, slots 0 and 1 are filled, slot 2 is null, then u[3] and u[4] are resent.
            do
            {
                Universal[] u1 = new Universal[len - begin]; 
                for (int n = begin; n < len; n++)  
                {
                    u1[n - begin] = u[n];
                }
                int i = 0; 
                do
                {
                    response = session.SetGetPDU(u1, rights); 
                    i++;  
                }
                while (response == null & i < 2);
                if (response == null)  
                {
                    return null;  
                }
                // response[1] is the error status and response[2] the 1-based error index within u1
                // (0 means none).
                int errorIndex = Convert.ToInt32(response[2].Value); 
                // end is the absolute index of the rejected binding, errorIndex - 1 + begin,
                // capped at len; it is len when no index is reported.
                int end = (Convert.ToBoolean(errorIndex) ? errorIndex - 1 + begin <= len ? errorIndex - 1 + begin : len : len);
                int iter = 0;  
                while (begin < end)
                {
                    try
                    {
                        uint[] id1 = null;
                        uint[] id2 = null;
                        // iter counts from the start of this round's request, while begin indexes
                        // result. A response shorter than the request leaves both OIDs null, so
                        // that slot becomes null.
                        if (((Universal[])response[3].Value).Length > iter && u1.Length > iter)
                        {
                            id1 = (uint[])(((Universal[])((Universal[])response[3].Value)[iter].Value))[0].Value;
                            id2 = (uint[])(((Universal[])u1[iter].Value))[0].Value;
                        }
                        // A response binding is kept only if its OID matches the request's, and
                        // Equals also accepts one extra trailing 0 in the response.
                        result[begin] = Equals(id1, id2) ? ((Universal[])response[3].Value)[iter] : null;
                    }
                    catch (NullReferenceException)
                    {
                        result[begin] = null;
                    }
                    begin++;  
                    iter++; 
                }
                // A nonzero error status marks the binding at end as rejected. Advancing begin
                // past it makes the next round start after it, and the loop stops once the status
                // is 0 or no bindings are left.
                if (Convert.ToInt32(response[1].Value) != 0) 
                {
                    if (end < len) 
                    {
                        result[end] = null;    
                    }
                    begin++; 
                }
            }
            while ((len > begin) && Convert.ToInt32(response[1].Value) != 0);
            return result;
        }

        /// <summary>Сравнение на равенство</summary>
        /// <param name="a">Сравниваемый объект</param>
        /// <param name="b">Сравниваемый объект</param>
        /// <returns>Да\нет</returns>
        private static Boolean Equals(uint[] a, uint[] b)
        {
            // Null on either side counts as unequal. Lengths must match, except that a may be
            // exactly one longer when its last element is 0. E.g. {1,3,6,0} equals {1,3,6}, but
            // {1,3,6,5} does not.
            if (a == null || b == null)
                return false;
            int aLen = a.Length;
            int bLen = b.Length;
            int x;
            if (aLen != bLen)
                if (aLen != bLen + 1 || a[aLen - 1] != 0)
                    return false;
            // Only the common prefix is compared once the lengths have been accepted.
            x = (aLen > bLen ? bLen : aLen);
            for (int i = 0; i < x; i++)
                if (a[i] != b[i])
                    return false;
            return true;
        }

        /// <summary>Чтение или запись еднного параметра</summary>
        /// <param name="ip">IP мультиплексора</param>
        /// <param name="parameters">Устанавливаемые параметры</param>
        /// <param name="rights">Прова</param>
        /// <returns>Результат</returns>
        public static Boolean SNMPReadWrite(IPAddress ip, List<Parameter> parameters, Rights rights)
        {
            // Offline mode returns false without sending anything, the same result a failed
            // request gives.
            if (!Properties.Settings.Default.WorkOnline) return false;  // Если оффлайн
            Boolean hasErrors = false;
            // The lock serializes all SNMPReadWrite calls from the UI, monitoring and scanning
            // threads, and each call opens its own session to ip.
            lock (lockObject)
            {
                ManagerSession session = new ManagerSession(ip); // Сессия

                // begin is the offset of each batch; e.g. 65 parameters are sent as requests of
                // 30, 30 and 5.
                for (int begin = 0, count; begin < parameters.Count; begin += 30) // Задание параметров по очереди
                {
                    count = (parameters.Count - begin) < 30 ? parameters.Count - begin : 30; // Допускается не более 30 версток в пакете sdsnmp
                    Universal[] u = new Universal[count];
                    for (int n = 0; n < count; n++)
                    {
                        Parameter parameter = parameters[n + begin];

                        // NewValue goes into every binding, for reads as well as writes.
                        u[n] = session.VarBind(parameter.Oid, new Universal(parameter.NewValue, parameter.ValueType));
                    }
                    u = ReadWriteSNMPWithErrorsSkipping(u, session, rights);
                    // A batch with no response marks the whole call as failed, but the later
                    // batches are still sent. The parameters of that batch keep their previous
                    // values and visibility.
                    if (u == null) { hasErrors = true; continue; }
                    // Writes leave CurrentValue and IsVisible untouched. For reads, result slot i
                    // maps back to parameter i + begin.
                    if (rights != Rights.Write)
                    {
                        for (int i = 0; i < u.Length; i++)
                        {
                            if (u[i] != null)
                            {
                                // Element 1 of a binding holds its value, which is converted to
                                // the parameter's ValueType.
                                parameters[i + begin].CurrentValue = u[i][1].GetValue(parameters[i + begin].ValueType);
                                parameters[i + begin].IsVisible = true;
                            }
                            else
                            {
                                // A parameter that the device rejected or did not return is
                                // hidden.
                                parameters[i + begin].IsVisible = false;
                            }
                        }
                    }
                }
            }
            // True only when every batch got a response, even if some bindings in it were
            // rejected.
            return !hasErrors;
        }
    }
}
