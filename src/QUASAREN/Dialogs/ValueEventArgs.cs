/*
 * Event data carrying an old and a new value, fixed at construction, plus a handler delegate for
 * integer values.
 */
using System;

namespace QUASAREN.Dialogs
{
    public delegate void IntValueEventHandler(object sender, ValueEventArgs<int> e);

    public class ValueEventArgs<T> : EventArgs
    {
        public T OldValue { get; private set; }

        public T NewValue { get; private set; }

        public ValueEventArgs(T oldValue, T newValue)
        {
            OldValue = oldValue;
            NewValue = newValue;
        }
    }
}
