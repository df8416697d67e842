/*
 * Speaks SMTP over a raw TCP stream. Connect reads the server greeting and sends EHLO, Login
 * optionally upgrades the stream with STARTTLS and runs AUTH LOGIN, and SendEmail issues MAIL
 * FROM, one RCPT TO per address, DATA and a hand-built MIME message with a Base64 HTML body. Every
 * command goes through sendAndReceive, which writes one CRLF-terminated line and reads the reply,
 * and each step throws when the reply code differs from the expected one. Login and SendEmail
 * return false until Connect has set isConnected, and Dispose sends QUIT and closes the stream.
 */
using System;
using System.IO;
using System.Linq;
using System.Net.Security;
using System.Net.Sockets;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using System.Text;
using System.Globalization;
using System.Text.RegularExpressions;

namespace BRIRODOR.Utility
{
	/// <summary>
	/// Basic SMTP client class, without SmtpClient class from .NET framework.
	/// Supports SSL connection and sends the html body with Base64 encoding.
	/// </summary>
	public class SmtpClient : IDisposable
	{
		/// <summary>
		/// Current connection stream; Login replaces the network stream with the TLS stream, so
		/// later reads and writes go through it.
		/// </summary>
		private Stream dataStream;
		private bool isConnected = false;
		/// <summary>
		/// Needed for the certificate name check in AuthenticateAsClient.
		/// </summary>
		private string hostName = null;
		private bool isDisposed = false;

		private static Regex htmlRemoveRegEx = new Regex("<(.|\n)+?>");

		public bool Connect( string hostName, int port, bool useSSL )
		{
			this.hostName = hostName;
            TcpClient tcpClient = new TcpClient();
            // Reads and writes give up after 5000 ms each, so a silent server raises an error
            // instead of blocking forever.
            tcpClient.ReceiveTimeout = 5000;
            tcpClient.SendTimeout = 5000;

			try
			{
				tcpClient.Connect( this.hostName, port );
			}
			catch ( Exception ex )
			{
				throw new Exception( "Cannot connect to the server!", ex );
			}

			dataStream = tcpClient.GetStream();

			// The server must greet with 220 before EHLO is sent, and EHLO must be answered with
			// 250.
			string response = receiveData();

			if ( !response.StartsWith( "220" ) )
				throw new Exception( "Cannot connect to the server! " + response );

			response = sendAndReceive( "EHLO " + Environment.MachineName );

			if ( !response.StartsWith( "250" ) )
				throw new Exception( "Cannot connect to the server! " + response );

			isConnected = true;

			return true;
		}

		public bool Login( string username, string password, bool useSSL )
		{
			if ( !isConnected )
				return false;

			string response;

			// STARTTLS must be accepted with 220 before the handshake; the callback accepts the
			// server certificate only when there are no policy errors.
			if ( useSSL )
			{
				response = sendAndReceive( "STARTTLS" );

				if ( !response.StartsWith( "220" ) )
					throw new Exception( response );

				SslStream sslStream = new SslStream( dataStream, false, new RemoteCertificateValidationCallback(
					( sender, cert, chain, errors ) => { return errors == SslPolicyErrors.None; } ) );

				try
				{
					sslStream.AuthenticateAsClient( hostName );
				}
				catch ( Exception ex )
				{
					throw new Exception( "Cannot authenticate SSL!", ex );
				}

				// Every later command goes through the TLS stream, starting with the new EHLO that
				// the server expects after the handshake.
				dataStream = sslStream;

				response = sendAndReceive( "EHLO " + Environment.MachineName );

				if ( !response.StartsWith( "250" ) )
					throw new Exception( "Cannot connect to the server! " + response );
			}

			// With an empty user name no AUTH exchange happens. Otherwise the server prompts with
			// 334 for the user name and again for the password, each sent Base64 encoded, and
			// confirms with 235.
			if ( !string.IsNullOrEmpty( username ) )
			{
				response = sendAndReceive( "AUTH LOGIN" );

				if ( !response.StartsWith( "334" ) )
					throw new Exception( "Authentication error: " + response );

				response = sendAndReceive( Base64.Encode( username ) );

				if ( !response.StartsWith( "334" ) )
					throw new Exception( "Authentication error (user): " + response );

				response = sendAndReceive( Base64.Encode( password ) );

				if ( !response.StartsWith( "235" ) )
					throw new Exception( "Authentication error (password): " + response );
			}

			return true;
		}

		public bool SendEmail( string fromName, string fromAddress, string to, string cc, string bcc, string subject, string body )
		{
			if ( !isConnected )
				return false;

			//Set the sender 
			string response = sendAndReceive( string.Format( "MAIL FROM:<{0}>", fromAddress ) );

			// Recipients are sent only after the sender was accepted.
			if ( !response.StartsWith( "250" ) )
				throw new Exception( "Wrong mail from address: " + response );


			//Set the receiver(s)
			if ( !sendRcptData( to, cc, bcc ) )
				return false;


			//Request to send mail
			response = sendAndReceive( "DATA" );

			// 354 means the server now takes message content until the end-of-data line.
			if ( !response.StartsWith( "354" ) )
				throw new Exception( "Cannot initialise DATA sending: " + response );


			//Send message stream
			response = sendAndReceive( generateMsgData( fromName, fromAddress, to, cc, bcc, subject, body ) );

			if ( !response.StartsWith( "250" ) )
				throw new Exception( "Cannot send email: " + response );

			return true;
		}

		private string generateMsgData( string fromName, string fromAddress, string to, string cc, string bcc, string subject, string body )
		{
			// Both boundaries come from the current time to the millisecond; the "B" prefix keeps
			// the inner boundary distinct even when both calls read the same time.
			string bodyHash = "B" + DateTime.Now.ToString( "yyyyMMddHHmmssfff" ); // Disting body section to other parts in the MIME format
			string mailHash = DateTime.Now.ToString( "yyyyMMddHHmmssfff" ); // Disting mail section to other parts in the MIME format

			StringBuilder strB = new StringBuilder( generateHeader( fromName, fromAddress, to, cc, bcc, subject, mailHash ) );

			strB.Append( "\r\n" );
			strB.Append( "This is a multi-part message in MIME format.\r\n" );
			strB.Append( "\r\n" );

			// The multipart/mixed message holds one part, a multipart/alternative whose single
			// HTML part generatMsgBody writes; each delimiter line is "--" plus the full boundary
			// "MIMEStream=...".
			strB.AppendFormat( "--MIMEStream={0}\r\n", mailHash );
			strB.AppendFormat( "Content-Type: multipart/alternative; boundary=\"MIMEStream={0}\"\r\n", bodyHash );
			strB.Append( "\r\n" );
			strB.Append( "\r\n" );

			strB.Append( generatMsgBody( body, bodyHash ) );

			strB.AppendFormat( "--MIMEStream={0}--\r\n", mailHash );
			strB.Append( "\r\n" );              //Terminate message
			// sendData appends "\r\n", so the message ends with CRLF "." CRLF, the SMTP
			// end-of-data marker; the Base64 body contains no dots that could end it early.
			strB.Append( "\r\n." );             //Terminate 

			return strB.ToString();
		}

		private string createMD5Hash( string expression )
		{
			if ( string.IsNullOrEmpty( expression ) )
				return expression;

			byte[] arrayToEncrypt = Encoding.UTF8.GetBytes( expression );
			byte[] encryptedByteArray = MD5.Create().ComputeHash( arrayToEncrypt );

			// Get the resulting encrypted string

			return Encoding.UTF8.GetString( encryptedByteArray );
		}

		private string generateHeader( string fromName, string fromAddress, string to, string cc, string bcc, string subject, string mailHash )
		{
			StringBuilder strB = new StringBuilder( "MIME-Version: 1.0\r\n" );
			strB.AppendFormat( "Content-Type: multipart/mixed; boundary=\"MIMEStream={0}\"; charset=\"utf-8\"\r\n", mailHash );

			// The display name and subject go out as "=?UTF-8?B?...?=" encoded words built with
			// Base64.Encode.
			if ( !string.IsNullOrEmpty( fromAddress ) )
			{
				if ( !string.IsNullOrEmpty( fromName ) )
					strB.AppendFormat( "From: \"=?UTF-8?B?{0}?=\"<{1}>\r\n", Base64.Encode( fromName ), fromAddress );
				else
					strB.AppendFormat( "From: {0}\r\n", fromAddress );
			}

			if ( !string.IsNullOrEmpty( to ) )
				strB.AppendFormat( "To: {0}\r\n", to );

			if ( !string.IsNullOrEmpty( cc ) )
				strB.AppendFormat( "Cc: {0}\r\n", cc );

			// Blind copies get only their RCPT TO in sendRcptData; no header names them.

			if ( !string.IsNullOrEmpty( subject ) )
				strB.AppendFormat( "Subject: =?UTF-8?B?{0}?=\r\n", Base64.Encode( subject ) );

			CultureInfo ci = CultureInfo.InvariantCulture;
			// The invariant culture keeps day and month names in English, and the time is UTC,
			// which matches the fixed "+0000" offset.
			strB.AppendFormat( "Date: {0}\r\n", DateTime.UtcNow.ToString( "ddd, dd MMM yyyy HH:mm:ss '+0000'", ci ) );

			strB.AppendFormat( "\r\n" );

			return strB.ToString();
		}

		private string generatMsgBody( string body, string bodyHash )
		{
			StringBuilder strB = new StringBuilder();
			strB.Append( "\r\n" );
			strB.AppendFormat( "--MIMEStream={0}\r\n", bodyHash );
			strB.Append( "Content-Type: text/html; charset=\"utf-8\"\r\n" );
			strB.Append( "Content-Transfer-Encoding: base64\r\n" );
			strB.Append( "\r\n" );
			strB.Append( Base64.Encode( body ) + "\r\n" );
			strB.AppendFormat( "--MIMEStream={0}--\r\n", bodyHash );

			return strB.ToString();
		}

		private bool sendRcptData( string to, string cc, string bcc )
		{
			string response;

			string[] addrList = new string[] { to, cc, bcc };

			foreach ( string mailReceiver in addrList )
			{
				if ( !string.IsNullOrEmpty( mailReceiver ) )
				{
					string[] splAddr = mailReceiver.Split( new char[] { ';', ',', ' ' }, StringSplitOptions.RemoveEmptyEntries );

					foreach ( string addr in splAddr )
					{
						response = sendAndReceive( string.Format( "RCPT TO:<{0}>", addr ) );

						if ( !response.StartsWith( "250" ) )
							throw new Exception( string.Format( "Wrong format of the email address ({0}), error: {1}!", addr, response ) );
					}
				}
			}

			return true;
		}

		private bool sendData( string data )
		{
			// A write failure returns false instead of throwing.
			byte[] dataArray = Encoding.UTF8.GetBytes( data + "\r\n" );

			try
			{
				dataStream.Write( dataArray, 0, dataArray.Length );
				dataStream.Flush();
			}
			catch
			{
				return false;
			}

			return true;
		}

		private string receiveData()
		{
			byte[] dataArray = new byte[1024];
			string body = "";

			// Reads until the buffer ends with CRLF or the stream closes; a multi-line reply ("250-...")
			// ends with its last line ("250 ...").
			while ( !body.EndsWith( "\r\n" ) || Regex.IsMatch( body, @"(^|\n)\d{3}-[^\n]*\r\n$" ) ) // response is ended by \r\n
			{
				// Reads in chunks of up to 1024 bytes. For example "250-SIZE\r\n" keeps the loop
				// going, while "250-SIZE\r\n250 OK\r\n" stops it because the last line has no
				// dash. A read of 0 bytes means the peer closed, and the partial reply is
				// returned.
				int bytes = dataStream.Read( dataArray, 0, dataArray.Length );
				if ( bytes == 0 )
					break;
				body += Encoding.UTF8.GetString( dataArray, 0, bytes );
			}

			// For a multi-line reply the string starts with the first line's code, which is what
			// callers test.
			return body.TrimEnd( new char[] { '\n', '\r' } );
		}

		private string sendAndReceive( string data )
		{
			if ( sendData( data ) )
				return receiveData();

			// An empty reply matches no expected code, so the calling step throws its own error.
			return "";
		}

		public void Dispose()
		{
			if ( !isDisposed )
			{
				try
				{
					// Errors are swallowed, so Dispose also completes when Connect never set
					// dataStream; isDisposed makes later calls do nothing.
					sendAndReceive( "QUIT" );
					dataStream.Close();
				}
				catch { }
				isDisposed = true;
			}
		}
	}
}
