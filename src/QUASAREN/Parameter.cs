using System;
using System.Linq;
using System.Windows.Data;
using System.ComponentModel;
using System.Net;

namespace QUASAREN
{
    /// <summary>
    /// Identification of request type.
    /// </summary>
    public enum RequestType
    {
        /// <summary>
        /// Request type - request for data.
        /// </summary>
        get,
        /// <summary>
        /// Request type - request for set data.
        /// </summary>
        set
    }

    /// <summary>
    /// Implements property for set value on some host by SNMP protocol.
    /// </summary>
    [Serializable]
    public class Parameter : INotifyPropertyChanged,
        System.Runtime.Serialization.ISerializable
    {
        private object currentValue;
        private object newValue;
        private bool isActual;
        private bool isVisible;

        /// <summary>
        /// Gets type of <code>Parameter</code> values.  
        /// </summary>
        public Type ValueType { get; private set; }
        /// <summary>
        /// Gets oid of <code>Parameter</code> on agent host.
        /// </summary>
        public UInt32[] Oid { get; private set; }
        /// <summary>
        /// Gets name of <code>Parameter</code>.
        /// </summary>
        public string Name { get; private set; }
        /// <summary>
        /// Gets <code>Converter</code> for <code>Parameter</code> value.
        /// </summary>
        public IValueConverter Converter { get; private set; }

        /// <summary>
        /// Set or get show/hide flag.
        /// </summary>
        public bool IsVisible
        {
            get { return this.isVisible; }
            set
            {
                // Notification is raised only on an actual change, to avoid redundant binding
                // updates.
                if (this.isVisible != value)
                {
                    this.isVisible = value;
                    this.OnPropertyChanged("IsVisible");
                }
            }
        }

        /// <summary>
        /// Gets or sets flag, that <code>newValue</code> equals <code>currentValue</code>.
        /// </summary>
        public bool IsActual
        {
            get
            {
                return this.isActual;
            }
            set
            {
                if (this.isActual != value)
                {
                    this.isActual = value;
                    this.OnPropertyChanged("IsActual");
                    // Every flip of the flag, in either direction, marks the whole configuration
                    // as changed. Constructors and deserialization write the field directly so
                    // loading does not mark it.
                    App.Config.IsChanged = true;
                }  
            }
        }

        /// <summary>
        /// Gets or sets new value of <code>Parameter</code>,
        /// calculated on client side (this program).
        /// </summary>
        public object NewValue
        {
            get { return this.newValue; }
            set
            {
                // Object.Equals compares boxed values and handles null. Boxed (Int32)0 equals
                // (Int32)0, but not (Int64)0 or (UInt32)0.
                if (!Object.Equals(this.newValue, value))
                {
                    this.newValue = value;
                    // The flag is recomputed before the NewValue notification, so IsActual
                    // listeners already see the new field value.
                    this.IsActual = Object.Equals(
                        this.currentValue, this.newValue);
                    this.OnPropertyChanged("NewValue");
                }
            }
        }

        /// <summary>
        /// Gets or sets current value of <code>Parameter</code>, 
        /// that received from agent host by SNMP protocol.
        /// </summary>
        public object CurrentValue
        {
            get { return this.currentValue; }
            set
            {
                if (!Object.Equals(this.currentValue, value))
                {
                    // This must be assigned before the branch, because the NewValue setter
                    // compares against currentValue.
                    this.currentValue = value;
                    // With no pending local edit, the edited value follows the device value.
                    // Otherwise the edit is kept, and only the flag is rechecked because the
                    // device may now hold the edited value.
                    if (this.IsActual)
                    {
                        // This goes through the property so NewValue change notification fires.
                        // Since currentValue already equals value, IsActual stays true.
                        this.NewValue = value;
                    }
                    else
                    {
                        this.IsActual = Object.Equals(
                            this.currentValue, this.newValue);
                    }
                    this.OnPropertyChanged("CurrentValue");
                    // ValueChanged fires only for device-side changes, never for local edits to
                    // NewValue.
                    this.OnValueChanged();
                }
            }
        }

        /// <summary>
        /// Occurs when the <code>CurrentValue</code> property changes.
        /// </summary>
        public event EventHandler ValueChanged;

        /// <summary>
        /// Represent name of <code>Parameter</code> in combobox.
        /// </summary>
        /// <returns>Name of <code>Parameter</code></returns>
        public override string ToString()
        {
            // A combobox uses this to show the parameter by its name.
            return this.Name;
        }

        /// <summary>
        /// Performs some actions, when value of <code>CurrentValue</code> property changed.
        /// </summary>
        protected void OnValueChanged()
        {
            // The handler is copied to a local so an unsubscribe between the check and the call
            // cannot cause a null call.
            EventHandler handler = this.ValueChanged;
            if (handler != null)
            {
                handler(this, EventArgs.Empty);
            }
        }

        /// <summary>
        /// Occurs when a property is changed.
        /// </summary>
        public event PropertyChangedEventHandler PropertyChanged;

        /// <summary>
        /// Performs some actions, when value of some property changed.
        /// </summary>
        /// <param name="name">Name of property, on which changes will act.</param>
        protected void OnPropertyChanged(string name)
        {
            // The handler is copied to a local for the same reason as in OnValueChanged.
            PropertyChangedEventHandler handler = this.PropertyChanged;
            if (handler != null)
            {
                handler(this, new PropertyChangedEventArgs(name));
            }
        }

        /// <summary>
        /// Constructor for <code>Parameter</code> with some parameters
        /// without set initial values.
        /// </summary>
        /// <param name="name">Name of <code>Parameter</code>.</param>
        /// <param name="type">Type of <code>Parameter</code> value.</param>
        /// <param name="oid">Array object identifier of 
        /// <code>Parameter</code> value.</param>
        public Parameter(string name, Type type, UInt32[] oid)
        {
            this.Name = name;
            this.ValueType = type;
            this.Oid = oid;
            if (type == typeof(IPAddress))
            {
                this.currentValue = this.newValue = IPAddress.Any;
            }
            else if (type == typeof(String))
            {
                this.currentValue = this.newValue = "unknown value";
            }
            else if (type == typeof(Boolean))
            {
                this.currentValue = this.newValue = false;
            }
            else
            {
                // Any other type gets a boxed Int32 zero. A device value of another numeric type
                // will compare unequal to it, so IsActual would turn false.
                this.currentValue = this.newValue = (Int32)0;
            }
            // The field is set directly so no notification fires and the configuration is not
            // marked changed during construction.
            this.isActual = true;
        }

        /// <summary>
        /// Constructor for <code>Parameter</code> with some parameters,
        /// with initial values.
        /// </summary>
        /// <param name="name">Name of <code>Parameter</code>.</param>
        /// <param name="type">Type of <code>Parameter</code> value.</param>
        /// <param name="oid">Array object identifier of 
        /// <code>Parameter</code> value.</param>
        /// <param name="value">Value of <code>Parameter</code>.</param>
        public Parameter(string name, Type type, UInt32[] oid, object value)
            : this(name, type, oid)
        {
            // The supplied value replaces the type default on both sides, so the parameter starts
            // in sync.
            this.currentValue = this.newValue = value;
        }

        /// <summary>
        /// Constructor for <code>Parameter</code> with some parameters,
        /// with <code>Converter</code> for value.
        /// </summary>
        /// <param name="name">Name of <code>Parameter</code>.</param>
        /// <param name="type">Type of <code>Parameter</code> value.</param>
        /// <param name="oid">Array object identifier of 
        /// <code>Parameter</code> value.</param>
        /// <param name="converter">Converter for value of 
        /// <code>Parameter</code>.</param>
        public Parameter(string name, Type type, UInt32[] oid,
            IValueConverter converter)
            : this(name, type, oid)
        {
            // The other constructors leave Converter null.
            this.Converter = converter;
        }

        /// <summary>
        /// Constructor for serialize <code>Parameter</code> object.
        /// </summary>
        /// <param name="info">SerializationInfo</param>
        /// <param name="context">StreamingContext</param>
        [System.Security.Permissions.SecurityPermission(
            System.Security.Permissions.SecurityAction.Demand, SerializationFormatter = true)]
        protected Parameter(System.Runtime.Serialization.SerializationInfo info,
            System.Runtime.Serialization.StreamingContext context)
        {
            // Keys must match those written in GetObjectData. Fields are set directly, so no
            // notifications are raised. Event subscribers are not restored.
            this.currentValue =
                info.GetValue("currentValue", typeof(object));
            this.newValue =
                info.GetValue("newValue", typeof(object));
            this.isActual = info.GetBoolean("isActual");
            this.isVisible = info.GetBoolean("isVisible");
            this.ValueType =
                (Type)info.GetValue("ValueType", typeof(Type));
            this.Oid =
                (uint[])info.GetValue("Oid", typeof(uint[]));
            this.Name = info.GetString("Name");
            this.Converter = (IValueConverter)info.GetValue("Converter", typeof(IValueConverter));
        }

        /// <summary>
        /// Method for serialize <code>Parameter</code> object.
        /// </summary>
        /// <param name="info">SerializationInfo</param>
        /// <param name="context">StreamingContext</param>
        [System.Security.Permissions.SecurityPermission(
            System.Security.Permissions.SecurityAction.Demand, SerializationFormatter = true)]
        public virtual void GetObjectData(System.Runtime.Serialization.SerializationInfo info,
            System.Runtime.Serialization.StreamingContext context)
        {
            // Converter is stored as an object, so a non-null converter must itself be
            // serializable or saving fails.
            info.AddValue("currentValue", this.currentValue);
            info.AddValue("newValue", this.newValue);
            info.AddValue("isActual", this.isActual);
            info.AddValue("isVisible", this.isVisible);
            info.AddValue("ValueType", this.ValueType);
            info.AddValue("Oid", this.Oid);
            info.AddValue("Name", this.Name);
            info.AddValue("Converter", this.Converter);
        }
    }
}
