using System;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using System.Windows.Forms;

namespace MivoTix.Network
{
	public delegate void NetworkWriteToDeviceEventHandler(string RawData);
	public delegate void ConnectionLoseEventHandler(string Servername, string Port);
	public delegate void NetworkRequestDeviceDataEventHandler(int Index, string ReadBuffer, bool Success);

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

		public event NetworkWriteToDeviceEventHandler NetworkWriteToDevice;
		public event ConnectionLoseEventHandler ConnectionLose;
		public event NetworkRequestDeviceDataEventHandler NetworkRequestDeviceData;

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
				listener = NetInterop.Listen(receivePort, new ConnectionHandler(Serve));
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
			Thread request = new Thread(new ParameterizedThreadStart(Exchange));
			request.IsBackground = true;
			request.Start(new object[] { host, type, XmlProtocol.ToXml(type, message) });
		}

		/// <summary>
		/// Runs one request: host, type and the message to send.
		/// </summary>
		private void Exchange(object request)
		{
			object[] args = (object[])request;
			string host = (string)args[0];
			string report = null;
			try
			{
				string answer = NetInterop.Exchange(host, receivePort, (string)args[2], Timeout);
				lost = false;
				if (answer.Length > 0)
					report = Decode(((DataMessage)XmlProtocol.FromXml(answer, typeof(DataMessage))).Data);
			}
			catch (Exception)
			{
				// Raised once per loss, not on every poll, until the server answers again.
				if (!lost)
					NetInterop.Raise(context, new SendOrPostCallback(RaiseConnectionLose), host);
				lost = true;
			}
			if ((int)args[1] == ReadRequest)
				NetInterop.Raise(context, new SendOrPostCallback(RaiseRequestDeviceData), report);
		}

		private void RaiseConnectionLose(object host) { if (ConnectionLose != null) ConnectionLose((string)host, receivePort.ToString()); }

		private void RaiseRequestDeviceData(object report)
		{
			if (NetworkRequestDeviceData != null)
				NetworkRequestDeviceData(-1, report == null ? "" : (string)report, report != null);
		}

		private void RaiseWriteToDevice(object data) { if (NetworkWriteToDevice != null) NetworkWriteToDevice((string)data); }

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
				XmlProtocol.RequestHeaderData request = (XmlProtocol.RequestHeaderData)XmlProtocol.FromXml(xml, typeof(XmlProtocol.RequestHeaderData));
				client.Close();
				NetInterop.Exchange(request.RequestIp, request.AnswerPort, XmlProtocol.ToXml(1000, HeaderData), Timeout);
				return;
			}
			DataMessage message = (DataMessage)XmlProtocol.FromXml(xml, typeof(DataMessage));
			if (type == ReadRequest && Granted(UseReadPass, ReadPass, message.Password) && DeviceData != null)
			{
				DataMessage answer = new DataMessage();
				answer.Data = Encode(DeviceData);
				NetInterop.Send(client, XmlProtocol.ToXml(DataAnswer, answer));
			}
			else if (type == WriteRequest && AllowWrite && Granted(UseWritePass, WritePass, message.Password))
				NetInterop.Raise(context, new SendOrPostCallback(RaiseWriteToDevice), Decode(message.Data));
		}

		/// <summary>
		/// Refused when the address is in a BlackList range, or when a WhiteList is given and the
		/// address is in none of its ranges.
		/// </summary>
		private bool Allowed(string ip)
		{
			uint address = Number(ip);
			if (InAny(BlackList, address))
				return false;
			return WhiteList == null || WhiteList.Length == 0 || InAny(WhiteList, address);
		}

		private static bool InAny(TIpList[] ranges, uint address)
		{
			if (ranges != null)
				foreach (TIpList range in ranges)
					if (InRange(range, address))
						return true;
			return false;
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
