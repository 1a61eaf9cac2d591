using System;
using System.Globalization;
using System.Reflection;
using System.Xml;

namespace MivoTix.Network
{
	/// <summary>
	/// One message is one XML element &lt;MivoTix Type="n"&gt; with one child element per public field
	/// of the structure it carries. 1000 = device header (answer), 1001 = header request.
	/// </summary>
	public class XmlProtocol
	{
		public enum ProtocolType { Server = 1 }
		public enum ProtokollVersions { ContentOnly = 1 }

		/// <summary>
		/// ProtocolType is an int, so both enums (and a plain number) can be assigned to it.
		/// </summary>
		public struct HeaderData
		{
			public string DeviceAccessName, DeviceName, ProductName, ServerName, ServerIp;
			public int DeviceFirmware, DeviceHardware, DeviceOS, DeviceSerial, ServerRecivePort, ServerSendPort, ProtocolType;
		}

		public struct RequestHeaderData
		{
			public int AnswerPort, ProtocolType;
			public string RequestIp;
		}

		public string DataToXmlRequestHeader(RequestHeaderData data) { return ToXml(data.ProtocolType, data); }

		/// <summary>
		/// Returns -1 for a message that is not one of these XML messages.
		/// </summary>
		public int GetXmlProtcolType(string xml)
		{
			try { return int.Parse(Load(xml).GetAttribute("Type")); }
			catch (Exception) { return -1; }
		}

		public HeaderData XmlHeaderToData(string xml) { return (HeaderData)FromXml(xml, typeof(HeaderData)); }

		internal static string ToXml(int type, object data)
		{
			XmlDocument doc = new XmlDocument();
			XmlElement root = doc.CreateElement("MivoTix");
			root.SetAttribute("Type", type.ToString());
			foreach (FieldInfo f in data.GetType().GetFields())
				root.AppendChild(doc.CreateElement(f.Name)).InnerText = Convert.ToString(f.GetValue(data), CultureInfo.InvariantCulture);
			doc.AppendChild(root);
			return doc.OuterXml;
		}

		/// <summary>
		/// A structure of the given type; fields missing from the message keep their default value.
		/// </summary>
		internal static object FromXml(string xml, Type type)
		{
			XmlElement root = Load(xml);
			object data = Activator.CreateInstance(type);
			foreach (FieldInfo f in type.GetFields())
			{
				XmlNode n = root[f.Name];
				if (n != null)
					f.SetValue(data, Convert.ChangeType(n.InnerText, f.FieldType, CultureInfo.InvariantCulture));
			}
			return data;
		}

		private static XmlElement Load(string xml)
		{
			XmlDocument doc = new XmlDocument();
			doc.LoadXml(xml);
			return doc.DocumentElement;
		}
	}
}
