using System;
using System.IO;
using ComponentSpace.Ftp;

namespace FtpExample
{
	/// <summary>
	/// Connects to an FTP server, uploads a file, lists the folder and downloads the file again
	/// beside the original as NAME.downloaded.
	/// </summary>
	class Program
	{
		static int Main(string[] args)
		{
			if (args.Length != 5)
			{
				Console.Error.WriteLine("usage: FtpExample host port user password file");
				return 2;
			}

			string localFile = args[4];
			string remoteFile = Path.GetFileName(localFile);
			string copy = localFile + ".downloaded";

			using (FtpClient ftpClient = new FtpClient())
			{
				ftpClient.Connect(args[0], int.Parse(args[1]), args[2], args[3]);
				ftpClient.RemoteFile.TransferMode = TransferMode.Binary;

				ftpClient.RemoteFile.Upload(localFile, remoteFile);
				Console.WriteLine("Uploaded " + localFile + " as " + remoteFile);

				Console.WriteLine("Listing of " + ftpClient.RemoteDirectory.GetCurrent() + ":");
				foreach (string line in ftpClient.RemoteDirectory.List(null))
				{
					Console.WriteLine(line);
				}

				ftpClient.RemoteFile.Download(remoteFile, copy);
				Console.WriteLine("Downloaded " + remoteFile + " to " + copy);
			}

			return 0;
		}
	}
}
