using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Runtime.Serialization;
using System.Security.Permissions;
using System.Windows;

namespace QUASAREN
{
	[Serializable]
	public class Config : ISerializable
	{
		public List<Device> Devices = new List<Device>();

		/// <summary>
		/// This field is not written by GetObjectData, so a deserialized config always starts with
		/// IsChanged false.
		/// </summary>
		public bool IsChanged;

		public MemoryStream MapBackground;
		public int ZoomFactor;
		public Size MapSize;

		public Config(): base()
		{
			
		}
		/// <summary>
		/// The keys and types read here must match the ones written in GetObjectData, or older
		/// saved files will fail to load.
		/// </summary>
		[SecurityPermission(SecurityAction.Demand, SerializationFormatter = true)]
		protected Config(SerializationInfo info, StreamingContext context)
		{
			Devices = (List<Device>)info.GetValue("Devices", typeof(List<Device>));
			MapBackground = (MemoryStream)info.GetValue("MapBackground", typeof(MemoryStream));
			ZoomFactor = info.GetInt32("ZoomFactor");
			MapSize = (Size)info.GetValue("MapSize", typeof(Size));
		}

		/// <summary>
		/// Adding a field means writing it here and reading it in the deserializing constructor
		/// under the same key.
		/// </summary>
		[SecurityPermission(SecurityAction.Demand, SerializationFormatter = true)]
		public virtual void GetObjectData(SerializationInfo info, StreamingContext context)
		{
			info.AddValue("Devices", Devices);
			info.AddValue("MapBackground", MapBackground);
			info.AddValue("ZoomFactor", ZoomFactor);
			info.AddValue("MapSize", MapSize);
		}
	}

	/// <summary>
	/// Lets a map file create only the types a map holds: the program's own, enums and primitive
	/// values, strings, addresses, picture streams, points, sizes, lists and arrays of these, and
	/// the holder of a stored Type. Any other type stops the reading with a SerializationException.
	/// </summary>
	public class MapBinder : SerializationBinder
	{
		private static readonly Type[] MapTypes = { typeof(string), typeof(IPAddress), typeof(MemoryStream), typeof(Point), typeof(Size), typeof(List<>) };

		public override Type BindToType(string assemblyName, string typeName)
		{
			Type type = Type.GetType(typeName + ", " + assemblyName);
			if (type == null || !IsMapType(type))
				throw new SerializationException("Тип не из файла карты: " + typeName);
			return type;
		}

		private static bool IsMapType(Type type)
		{
			if (type.IsArray)
				return IsMapType(type.GetElementType());
			if (type.IsGenericType)
				return Array.IndexOf(MapTypes, type.GetGenericTypeDefinition()) >= 0 && Array.TrueForAll(type.GetGenericArguments(), IsMapType);
			return type.IsPrimitive || type.IsEnum || type.Assembly == typeof(Config).Assembly ||
				Array.IndexOf(MapTypes, type) >= 0 || type.FullName == "System.UnitySerializationHolder";
		}
	}
}
