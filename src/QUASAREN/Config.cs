using System;
using System.Collections.Generic;
using System.IO;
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
}
