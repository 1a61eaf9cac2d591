using System;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using System.Threading.Tasks;
using MivoTix.Network;
using Xunit;

namespace MivoTix.Tests
{
	public class NetworkTests
	{
		const string Local = "127.0.0.1";

		// Without a SynchronizationContext (xunit sets one per test) the classes raise their events directly.
		static void NoContext() { SynchronizationContext.SetSynchronizationContext(null); }

		static T Wait<T>(TaskCompletionSource<T> result)
		{
			Assert.True(result.Task.Wait(5000), "no answer in time");
			return result.Task.Result;
		}

		static (string data, bool success) Read(NetworkCommunication client, string password)
		{
			var result = new TaskCompletionSource<(string, bool)>();
			client.NetworkRequestDeviceData += (index, data, success) => result.TrySetResult((data, success));
			client.RequestDeviceData(Local, password);
			return Wait(result);
		}

		[Fact]
		public void ServerHandsItsDataToAClientAndTakesItsWrite()
		{
			NoContext();
			string report = Encoding.GetEncoding(1252).GetString(Enumerable.Range(0, 256).Select(i => (byte)i).ToArray());
			var server = new NetworkCommunication(0, 47811, true, true) { DeviceData = report, AllowWrite = true };
			var written = new TaskCompletionSource<string>();
			server.NetworkWriteToDevice += data => written.TrySetResult(data);
			var client = new NetworkCommunication(0, 47811, true, false);

			Assert.Equal((report, true), Read(client, ""));
			client.WriteDeviceData(Local, "", "\0\u20ACwrite");
			Assert.Equal("\0\u20ACwrite", Wait(written));
		}

		[Fact]
		public void BlacklistedAddressAndWrongPasswordAreRefused()
		{
			NoContext();
			var server = new NetworkCommunication(0, 47812, true, true) { DeviceData = "data" };
			server.BlackList = new[] { new NetworkCommunication.TIpList { IpBegin = "127.0.0.0", IpEnd = "127.0.0.9" } };
			var client = new NetworkCommunication(0, 47812, false, false);
			Assert.Equal(("", false), Read(client, ""));

			server.BlackList = null;
			server.UseReadPass = true;
			server.ReadPass = "secret";
			Assert.Equal(("", false), Read(client, "wrong"));
			Assert.Equal(("data", true), Read(client, "secret"));
		}

		[Fact]
		public void HeaderRequestIsAnsweredWithTheHeaderData()
		{
			NoContext();
			var server = new NetworkCommunication(0, 47813, true, true);
			server.HeaderData = new XmlProtocol.HeaderData { DeviceName = "tube", ProductName = "tubemeter Revision 1", DeviceSerial = 1234, ProtocolType = (int)XmlProtocol.ProtokollVersions.ContentOnly };
			var answer = new TaskCompletionSource<ServerClass.InMessEvArgs>();
			var listener = new ServerClass(47814, true, "");
			listener.IncomingMessage += e => answer.TrySetResult(e);
			var xml = new XmlProtocol();

			new ClientClass().SendMessage(Local, 47813, xml.DataToXmlRequestHeader(new XmlProtocol.RequestHeaderData { AnswerPort = 47814, RequestIp = Local, ProtocolType = 1001 }));
			var message = Wait(answer).message;
			listener.StopServer();

			Assert.Equal(1000, xml.GetXmlProtcolType(message));
			var header = xml.XmlHeaderToData(message);
			Assert.Equal(("tube", "tubemeter Revision 1", 1234), (header.DeviceName, header.ProductName, header.DeviceSerial));
		}

		[Fact]
		public void ServerClassReceivesWhatClientClassSends()
		{
			NoContext();
			var received = new TaskCompletionSource<ServerClass.InMessEvArgs>();
			var server = new ServerClass(47815, true, "");
			server.IncomingMessage += e => received.TrySetResult(e);
			new ClientClass().SendMessage(Local, 47815, "<hallo>äöü</hallo>");
			var message = Wait(received);
			server.StopServer();
			Assert.Equal(("<hallo>äöü</hallo>", Local), (message.message, message.senderIP));
		}

		[Fact]
		public void ScannerFindsTheListeningHostAndFinishes()
		{
			NoContext();
			var listener = new TcpListener(IPAddress.Loopback, 47816);
			listener.Start();
			var scanner = new ServerScanner("127.0.0.0", 47816, 20, 1000, true, 1);
			var found = new System.Collections.Concurrent.ConcurrentBag<string>();
			int steps = 0;
			var finished = new TaskCompletionSource<bool>();
			scanner.IPfound += host => found.Add(host.IP);
			scanner.PerformPBStep += () => Interlocked.Increment(ref steps);
			scanner.ScanFinished += () => finished.TrySetResult(true);
			scanner.StartScan();
			Wait(finished);
			listener.Stop();
			Assert.Contains(Local, found);
			Assert.Equal(254, steps);
		}
	}
}
