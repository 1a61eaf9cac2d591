using System;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using System.Windows.Forms;

namespace MivoTix.Network
{
	/// <summary>
	/// Shares one device over TCP. For a local (USB) device with network access it serves on the
	/// receive port: it hands DeviceData to allowed readers, raises NetworkWriteToDevice for allowed
	/// writers and answers header requests. For a network device it is the client of such a server
	/// (host:receive port). Events come on the thread that created the object (the UI thread).
	/// </summary>
	public class NetworkCommunication
	{
		public struct TIpList
		{
			public string IpBegin, IpEnd;
		}

		/// <summary>
		/// Read, write and answer messages; report strings travel as base64 of their UTF-8 bytes,
		/// so every character (bytes 0-255 as well) arrives unchanged.
		/// </summary>
		internal struct DataMessage
		{
			public string Password, Data;
		}
		private const int ReadRequest = 1002, WriteRequest = 1003, DataAnswer = 1004, Timeout = 3000;

		public TIpList[] BlackList, WhiteList;
		public XmlProtocol.HeaderData HeaderData;
		public bool AllowWrite, UseReadPass, UseWritePass;
		public string ReadPass, WritePass;
		/// <summary>
		/// The last report read from the local device; readers get nothing until it is set.
		/// </summary>
		public string DeviceData;

		public event Action<string> NetworkWriteToDevice;
		public event Action<string, string> ConnectionLose;
		public event Action<int, string, bool> NetworkRequestDeviceData;

		private readonly SynchronizationContext context = SynchronizationContext.Current;
		private readonly int receivePort;
		private readonly TcpListener listener;
		private volatile bool lost;

		/// <summary>
		/// sendPort is not used (the windows pass it on in HeaderData). The listener runs until a new instance
		/// listens on the same port, or until a message arrives after the window that handles
		/// NetworkWriteToDevice was disposed.
		/// </summary>
		public NetworkCommunication(int sendPort, int receivePort, bool networkAccess, bool useUsb)
		{
			this.receivePort = receivePort;
			if (networkAccess && useUsb)
				listener = NetInterop.Listen(receivePort, Serve);
		}

		/// <summary>
		/// Raises NetworkRequestDeviceData(-1, data, success); success is false when the server refused
		/// or could not be reached.
		/// </summary>
		public void RequestDeviceData(string host, string readPass) { Request(host, ReadRequest, readPass, ""); }

		public void WriteDeviceData(string host, string writePass, string data) { Request(host, WriteRequest, writePass, data); }

		private void Request(string host, int type, string password, string data)
		{
			DataMessage message = new DataMessage();
			message.Password = password;
			message.Data = Encode(data);
			// A thread of its own, not one of the pool: waiting here for the connection, which the pool
			// completes, would let a few requests at once starve the pool into their timeouts.
			Thread request = new Thread(delegate ()
			{
				string report = null;
				try
				{
					string answer = NetInterop.Exchange(host, receivePort, XmlProtocol.ToXml(type, message), Timeout);
					lost = false;
					if (answer.Length > 0)
						report = Decode(XmlProtocol.FromXml<DataMessage>(answer).Data);
				}
				catch (Exception)
				{
					// Raised once per loss, not on every poll, until the server answers again.
					if (!lost)
						NetInterop.Raise(context, delegate { if (ConnectionLose != null) ConnectionLose(host, receivePort.ToString()); });
					lost = true;
				}
				if (type == ReadRequest)
					NetInterop.Raise(context, delegate { if (NetworkRequestDeviceData != null) NetworkRequestDeviceData(-1, report ?? "", report != null); });
			});
			request.IsBackground = true;
			request.Start();
		}

		/// <summary>
		/// A refused or unknown message is closed without an answer; the listener closes the connection.
		/// </summary>
		private void Serve(TcpClient client)
		{
			Control owner = NetworkWriteToDevice == null ? null : NetworkWriteToDevice.Target as Control;
			if (owner != null && owner.IsDisposed)
			{
				listener.Stop();
				return;
			}
			string xml = NetInterop.Receive(client);
			if (xml.Length == 0 || !Allowed(NetInterop.SenderIP(client)))
				return;
			int type = new XmlProtocol().GetXmlProtcolType(xml);
			if (type == 1001)
			{
				XmlProtocol.RequestHeaderData request = XmlProtocol.FromXml<XmlProtocol.RequestHeaderData>(xml);
				client.Close();
				NetInterop.Exchange(request.RequestIp, request.AnswerPort, XmlProtocol.ToXml(1000, HeaderData), Timeout);
				return;
			}
			DataMessage message = XmlProtocol.FromXml<DataMessage>(xml);
			if (type == ReadRequest && Granted(UseReadPass, ReadPass, message.Password) && DeviceData != null)
				NetInterop.Send(client, XmlProtocol.ToXml(DataAnswer, new DataMessage { Data = Encode(DeviceData) }));
			else if (type == WriteRequest && AllowWrite && Granted(UseWritePass, WritePass, message.Password))
			{
				string data = Decode(message.Data);
				NetInterop.Raise(context, delegate { if (NetworkWriteToDevice != null) NetworkWriteToDevice(data); });
			}
		}

		/// <summary>
		/// Refused when the address is in a BlackList range, or when a WhiteList is given and the
		/// address is in none of its ranges.
		/// </summary>
		private bool Allowed(string ip)
		{
			uint address = Number(ip);
			if (BlackList != null && Array.Exists(BlackList, r => InRange(r, address)))
				return false;
			return WhiteList == null || WhiteList.Length == 0 || Array.Exists(WhiteList, r => InRange(r, address));
		}

		private static bool Granted(bool usePass, string pass, string given) { return !usePass || given == (pass ?? ""); }

		private static bool InRange(TIpList range, uint address)
		{
			return Number(range.IpBegin) <= address && address <= Number(string.IsNullOrEmpty(range.IpEnd) ? range.IpBegin : range.IpEnd);
		}

		private static uint Number(string ip)
		{
			byte[] b = IPAddress.Parse(ip).GetAddressBytes();
			return (uint)(b[0] << 24 | b[1] << 16 | b[2] << 8 | b[3]);
		}

		private static string Encode(string text) { return Convert.ToBase64String(Encoding.UTF8.GetBytes(text ?? "")); }
		private static string Decode(string base64) { return Encoding.UTF8.GetString(Convert.FromBase64String(base64)); }
	}
}
