using System;
using System.IO;
using System.Net.Security;
using System.Net.Sockets;
using System.Text;

namespace BRIRODOR.Utility
{
    /// <summary>
    /// POP3 login that some mail servers want before they relay mail: greeting, USER, PASS, then QUIT.
    /// Port 995 is POP3 over SSL. LastErrMsg holds the server's refusal or the connection error.
    /// </summary>
    public class POP3Authorization : IDisposable
    {
        private const int POP3S_PORT = 995;
        private readonly string host;
        private readonly int port;
        private readonly string userName;
        private readonly string password;
        private TcpClient tcpClient;
        private StreamReader reader;
        private StreamWriter writer;

        public string LastErrMsg { get; private set; }

        public POP3Authorization(string host, int port, string userName, string password)
        {
            this.host = host;
            this.port = port;
            this.userName = userName;
            this.password = password;
        }

        public bool Login()
        {
            try
            {
                tcpClient = new TcpClient(host, port) { ReceiveTimeout = 5000, SendTimeout = 5000 };
                Stream stream = tcpClient.GetStream();
                if (port == POP3S_PORT)
                {
                    SslStream ssl = new SslStream(stream, false, (sender, cert, chain, errors) => errors == SslPolicyErrors.None);
                    ssl.AuthenticateAsClient(host);
                    stream = ssl;
                }
                reader = new StreamReader(stream, Encoding.ASCII);
                writer = new StreamWriter(stream, Encoding.ASCII) { NewLine = "\r\n", AutoFlush = true };

                bool loggedIn = isOK(null) && isOK("USER " + userName) && isOK("PASS " + password);
                writer.WriteLine("QUIT");
                return loggedIn;
            }
            catch (Exception ex)
            {
                LastErrMsg = ex.Message;
                return false;
            }
        }

        /// <summary>
        /// Sends the command (none for the greeting) and reads the one-line reply, "+OK" or "-ERR".
        /// </summary>
        private bool isOK(string command)
        {
            if (command != null)
                writer.WriteLine(command);
            string reply = reader.ReadLine();
            if (reply != null && reply.StartsWith("+OK"))
                return true;
            LastErrMsg = reply ?? "The POP3 server closed the connection!";
            return false;
        }

        public void Dispose()
        {
            tcpClient?.Close();
        }
    }
}
