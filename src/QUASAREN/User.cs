using System;
using System.Runtime.Serialization;
using System.Security.Permissions;

namespace QUASAREN
{
    [Serializable()]
    public class User : ISerializable
    {
        public const string LoginDefault = "admin";
        public const string PasswordDefault = "aadmin";

        public string Login { get; set; }
        public string Password { get; set; }
        /// <summary>
        /// Получить SystemID устройства Mux.
        /// </summary>
        public string SystemIDMux { get; private set; }

        private User()
        {
            Login = LoginDefault;
            Password = PasswordDefault;
        }

        public User(string systemIDMux)
            : this()
        {
            SystemIDMux = systemIDMux;
        }

        public User(string login, string password, string systemIDMux)
        {
            Login = login;
            Password = password;
            SystemIDMux = systemIDMux;
        }

        public void SetDefaultUser()
        {
            Login = LoginDefault;
            Password = PasswordDefault;
        }

        public void UpdateSystemId(Mux mux)
        {
            SystemIDMux = (string)mux.pSystemID.CurrentValue;
        }

        #region ISerializable
        /// <summary>
        /// Инициализация нового экземпляра класса <see cref="User"/> с заданными параметрами.
        /// </summary>
        /// <param name="info">Информация, хранящаяся по ключу в <see cref="SerializationInfo">SerializationInfo</see>.</param>
        /// <param name="context">Контекст.</param>
        [SecurityPermission(SecurityAction.Demand, SerializationFormatter = true)]
        protected User(SerializationInfo info, StreamingContext context)
        {
            Login = (string)info.GetValue("Login", typeof(string));
            Password = (string)info.GetValue("Password", typeof(string));
            SystemIDMux = (string)info.GetValue("SystemIDMux", typeof(string));
        }

        /// <summary>
        /// Запись данных о <see cref="User"/>, необходимых для этого объекта <see cref="SerializationInfo">SerializationInfo</see>.
        /// </summary>
        /// <param name="info">Информация, хранящаяся по ключу в <see cref="SerializationInfo">SerializationInfo</see>.</param>
        /// <param name="context">Контекст.</param>
        [SecurityPermission(SecurityAction.Demand, SerializationFormatter = true)]
        public virtual void GetObjectData(SerializationInfo info, StreamingContext context)
        {
            info.AddValue("Login", Login);
            info.AddValue("Password", Password);
            info.AddValue("SystemIDMux", SystemIDMux);
        }
        #endregion
    }
}
