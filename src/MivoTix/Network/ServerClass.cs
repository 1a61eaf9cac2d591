using System;
using System.Net.Sockets;
using System.Threading;

namespace MivoTix.Network
{
	public delegate void IncomingMessageEventHandler(ServerClass.InMessEvArgs eventargs);

	/// <summary>
	/// Listens on a port on a background thread and raises IncomingMessage for every message received,
	/// on the thread that created it (the UI thread).
	/// </summary>
	public class ServerClass
	{
		public class InMessEvArgs : EventArgs
		{
			public string message, senderIP, HostName;
		}

		public event IncomingMessageEventHandler IncomingMessage;

		private readonly SynchronizationContext context = SynchronizationContext.Current;
		private readonly TcpListener listener;

		/// <summary>
		/// Only the port is used.
		/// </summary>
		public ServerClass(int port, bool flag, string path)
		{
			listener = NetInterop.Listen(port, new ConnectionHandler(Accepted));
		}

		public string LocalIP { get { return NetInterop.GetLocalIP(); } }

		public void StopServer() { listener.Stop(); }

		private void Accepted(TcpClient client)
		{
			InMessEvArgs e = new InMessEvArgs();
			e.message = NetInterop.Receive(client);
			e.senderIP = NetInterop.SenderIP(client);
			client.Close();
			e.HostName = NetInterop.HostName(e.senderIP);
			NetInterop.Raise(context, new SendOrPostCallback(RaiseIncomingMessage), e);
		}

		private void RaiseIncomingMessage(object e) { if (IncomingMessage != null) IncomingMessage((InMessEvArgs)e); }
	}

	public class ClientClass
	{
		/// <summary>
		/// Blocks until the message is sent and the other side has closed (at most a few seconds).
		/// </summary>
		public void SendMessage(string ip, int port, string message) { NetInterop.Exchange(ip, port, message, 3000); }
	}
}
