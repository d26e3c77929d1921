/*
 * Keeps an in-memory, size-capped list of log reports and exposes them to data binding as ShowLog.
 * Each Add appends a report stamped with the current time, trims the oldest entries, and raises a
 * PropertyChanged for ShowLog. Changing the LogLevel setting raises the same notification, so a
 * bound view re-queries with the new filter.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows.Media;
using System.Windows.Threading;
using QUASAREN.Properties;



namespace QUASAREN
{
    public class Log : INotifyPropertyChanged
    {
        private class Report
        {
            public LogLevel Level { get; private set; }
            public DateTime Time { get; private set; }
            public string Message { get; private set; }
            public Brush Notification { get; private set; }

            public Report(LogLevel level, string message, Brush notification)
            {
                Level = level;
                Time = DateTime.Now;
                Message = message;
                Notification = notification;
            }
        };



        /// <summary>
        /// Held in insertion order, oldest first. ShowLog does its own sorting for display.
        /// </summary>
        private readonly List<Report>    Table;



        public event PropertyChangedEventHandler PropertyChanged;



        /// <summary>
        /// The filter is a bitwise AND between a report's level and the LogLevel setting, so a row
        /// shows if it shares any flag with the setting. Results are newest first and projected to
        /// Time, Message and Notification. The query is deferred, so it reads Table when
        /// enumerated, not when the getter is called.
        /// </summary>
        public IEnumerable ShowLog
        {
            get 
            {
                LogLevel level = Settings.Default.LogLevel;
                return from row in Table 
                       where Convert.ToBoolean(row.Level & level)
                       orderby row.Time descending
                       select new { row.Time, row.Message, row.Notification };
            }
        }



        public Log()
        {
            Table = new List<Report>();
            // The lambda keeps this Log subscribed to Settings.Default for as long as the settings
            // object lives.
            Settings.Default.PropertyChanged += (sender, e) => { if (e.PropertyName == "LogLevel") OnPropertyChanged("ShowLog"); };
        }



        public void Add(LogLevel level, string message, Brush notification)
        {
            // Reports are only appended, so index 0 is always the oldest and the first dropped
            // once MaxLogSize is reached, also after the setting was lowered.
            while (Table.Count >= Settings.Default.MaxLogSize)
                Table.RemoveAt(0);
            Table.Add(new Report(level, message, notification));
            OnPropertyChanged("ShowLog");
        }

        public void Add(LogLevel level, string message)
        {
            // Without an explicit brush, a report gets LogNotification.Normal.
            Add(level, message, LogNotification.Normal);
        }

        protected void OnPropertyChanged(string name)
        {
            // Copying the delegate first avoids a null call if the last handler unsubscribes
            // between the check and the invocation.
            var handler = PropertyChanged;
            if (handler != null)
                handler(this, new PropertyChangedEventArgs(name));
        }
    }
}
