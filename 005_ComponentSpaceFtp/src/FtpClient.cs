namespace ComponentSpace.Ftp
{
  using System;
  using System.ComponentModel;
  using System.Runtime.CompilerServices;
  using ComponentSpace.Ftp.Proxy;
  using ComponentSpace.Ftp.Commands;

  /// <summary>
  /// The FTP client class.
  /// </summary>
  public class FtpClient : IDisposable
  {
    public FtpClient()
    {
      // Runs before any connection object is wired up, so every instance, including those made by
      // the static Upload and Download helpers, passes through it.
      Ftp.ShowNagDialog();

      // The client re-raises trace events from the command connection under its own CommandTraced
      // event. Handlers get the original sender, which is the command connection rather than this
      // client.
      ftpCommandConnection.CommandTraced += new CommandTracedEventHandler(OnCommandTraced);

      // The helper objects get this client so that they can share its command and data
      // connections. They are created once and live as long as the client, so the RemoteDirectory,
      // RemoteFile and MultiFile properties never return null.
      remoteDirectory = new RemoteDirectory(this);
      remoteFile      = new RemoteFile(this);
      multiFile       = new MultiFile(this);
    }

    /// <summary>
    /// Disconnect sends QUIT only when the command connection is still connected, so Dispose can be
    /// called on a client that never connected or was already disconnected.
    /// </summary>
    public void Dispose()
    {
      Disconnect();

      // Removing a newly created delegate works because delegates that point at the same method on
      // the same target compare equal. This detaches the handler added in the constructor.
      ftpCommandConnection.CommandTraced -= new CommandTracedEventHandler(OnCommandTraced);
    }

    /// <summary>
    /// Occurs when an asynchronous connect has completed.
    /// When a SynchronizingObject is set, the event is marshalled to the thread
    /// that created it.
    /// </summary>
    public event FtpOperationCompletedEventHandler ConnectCompleted;

    /// <summary>
    /// Occurs when an operation has been aborted.
    /// </summary>
    public event FtpOperationCompletedEventHandler AbortCompleted;

    /// <summary>
    /// Occurs when remote system information has been retrieved.
    /// </summary>
    public event FtpOperationCompletedEventHandler GetRemoteSystemInfoCompleted;

    /// <summary>
    /// Occurs when remote status has been retrieved.
    /// </summary>
    public event FtpOperationCompletedEventHandler GetRemoteStatusCompleted;

    /// <summary>
    /// Occurs when remote site command completes.
    /// </summary>
    public event FtpOperationCompletedEventHandler SiteCommandCompleted;

    /// <summary>
    /// Occurs when remote quote command completes.
    /// </summary>
    public event FtpOperationCompletedEventHandler QuoteCommandCompleted;

    /// <summary>
    /// Occurs when the FTP command connection has been traced.
    /// </summary>
    public event CommandTracedEventHandler CommandTraced;

    private const string anonymousUserName            = "anonymous";
    private const string anonymousPassword            = "me@my.com";
    /// <summary>
    /// These short limits in milliseconds apply only while QUIT is sent and answered. An
    /// unresponsive server can then hold up a disconnect for about two seconds at most, whatever
    /// the user's timeouts are.
    /// </summary>
    private const int    commandSendTimeoutOnDisconnect    = 1000;
    private const int    commandReceiveTimeoutOnDisconnect = 1000;

    /// <summary>
    /// Gets or sets the command connection send timeout in milliseconds.
    /// </summary>
    public int CommandSendTimeout
    {
      get
      {
        return ftpCommandConnection.SendTimeout;
      }

      set
      {
        ftpCommandConnection.SendTimeout = value;
      }
    }

    /// <summary>
    /// Gets or sets the command connection receive timeout in milliseconds.
    /// </summary>
    public int CommandReceiveTimeout
    {
      get
      {
        return ftpCommandConnection.ReceiveTimeout;
      }

      set
      {
        ftpCommandConnection.ReceiveTimeout = value;
      }
    }

    /// <summary>
    /// Gets or sets the data connection send timeout in milliseconds
    /// </summary>
    public int DataSendTimeout
    {
      get
      {
        return ftpDataConnection.SendTimeout;
      }

      set
      {
        ftpDataConnection.SendTimeout = value;
      }
    }

    /// <summary>
    /// Gets or sets the data connection receive timeout in milliseconds
    /// </summary>
    public int DataReceiveTimeout
    {
      get
      {
        return ftpDataConnection.ReceiveTimeout;
      }

      set
      {
        ftpDataConnection.ReceiveTimeout = value;
      }
    }

    /// <summary>
    /// The object used to marshal the event handler calls issued as a result 
    /// of an operation completes. An ISynchronizeInvoke can be an instance of a form. 
    /// When the form instance is used the events are marshalled to the same thread 
    /// that created the underlying Window handle. In a Windows Forms based application, 
    /// this enables safe calling of Control.Invoke or Control.BeginInvoke methods to update
    /// the GUI. 
    /// </summary>
    public ISynchronizeInvoke SynchronizingObject
    {
      get
      {
        return synchronizingObject;
      }

      set
      {
        synchronizingObject = value;

        // The marshalling object is pushed into both connections when it is set. Connection events
        // then reach the same thread as this client's completion events.
        ftpCommandConnection.SynchronizingObject = synchronizingObject;
        ftpDataConnection.SynchronizingObject = synchronizingObject;
      }
    }

    /// <summary>
    /// Gets or sets the data connection type, Auto, Active or Passive.
    /// This is the type used for directory listing and file transfers.
    /// </summary>
    public DataConnectionType DataConnectionType
    {
      get
      {
        return dataConnectionType;
      }

      set
      {
        dataConnectionType = value;
      }
    }

    /// <summary>
    /// Gets or sets the proxy settings.
    /// </summary>
    public ProxySettings ProxySettings
    {
      get
      {
        return ftpCommandConnection.ProxySettings;
      }

      set
      {
        ftpCommandConnection.ProxySettings = value;
      }
    }

    /// <summary>
    /// Gets a flag indicating whether command connection is connected.
    /// </summary>
    public bool Connected
    {
      get
      {
        // This reflects only the command connection. The data connection is opened and closed per
        // transfer and does not count.
        return (ftpCommandConnection != null) && ftpCommandConnection.Connected;
      }
    }

    /// <summary>
    /// Gets an object that provides remote directory operations.
    /// </summary>
    public RemoteDirectory RemoteDirectory
    {
      get
      {
        return remoteDirectory;
      }
    }

    /// <summary>
    /// Gets an object that provides remote file operations.
    /// </summary>
    public RemoteFile RemoteFile
    {
      get
      {
        return remoteFile;
      }
    }

    /// <summary>
    /// Gets an object that provides progress reporting across multiple remote
    /// files.
    /// </summary>
    public MultiFile MultiFile
    {
      get
      {
        return multiFile;
      }
    }

    /// <summary>
    /// Gets the FTP command connection.
    /// </summary>
    public FtpCommandConnection FtpCommandConnection
    {
      get
      {
        return ftpCommandConnection;
      }
    }

    /// <summary>
    /// The setter replaces the data connection object itself. The timeout and SynchronizingObject
    /// setters above act only on whichever instance is held at the time they are called.
    /// </summary>
    internal FtpDataConnection FtpDataConnection
    {
      get
      {
        return ftpDataConnection;
      }

      set
      {
        ftpDataConnection = value;
      }
    }

    /// <summary>
    /// Connects and uploads a file.
    /// </summary>
    /// <param name="serverAddress">The server.</param>
    /// <param name="userName">The user name.</param>
    /// <param name="password">The password.</param>
    /// <param name="transferMode">The transfer mode.</param>
    /// <param name="sourcePathName">The source local path name.</param>
    /// <param name="destinationPathName">The destination remote path name.</param>
    public static void Upload(string serverAddress, string userName, string password, TransferMode transferMode, string sourcePathName, string destinationPathName)
    {
      using (FtpClient ftpClient = new FtpClient())
      {
        // The using block disposes the client even when Connect or the transfer throws, so the
        // session is always closed with QUIT.
        ftpClient.Connect(serverAddress, userName, password);
        ftpClient.RemoteFile.TransferMode = transferMode;
        ftpClient.RemoteFile.Upload(sourcePathName, destinationPathName);
      }
    }

    /// <summary>
    /// Connects and downloads a file.
    /// </summary>
    /// <param name="serverAddress">The server.</param>
    /// <param name="userName">The user name.</param>
    /// <param name="password">The password.</param>
    /// <param name="transferMode">The transfer mode.</param>
    /// <param name="sourcePathName">The source remote path name.</param>
    /// <param name="destinationPathName">The destination local path name.</param>
    public static void Download(string serverAddress, string userName, string password, TransferMode transferMode, string sourcePathName, string destinationPathName)
    {
      using (FtpClient ftpClient = new FtpClient())
      {
        // Same pattern as Upload: one short-lived session per file, closed on exit from the using
        // block.
        ftpClient.Connect(serverAddress, userName, password);
        ftpClient.RemoteFile.TransferMode = transferMode;
        ftpClient.RemoteFile.Download(sourcePathName, destinationPathName);
      }
    }

    /// <summary>
    /// Connect to an FTP server with the anonymous user name.
    /// </summary>
    /// <param name="serverAddress">The server.</param>
    public void Connect(string serverAddress)
    {
      // Port 21 is the standard FTP control port. Anonymous login sends the fixed user name and
      // password constants.
      Connect(serverAddress, FtpCommandConnection.defaultCommandPort, anonymousUserName, anonymousPassword);
    }

    /// <summary>
    /// Connect to an FTP server.
    /// </summary>
    /// <param name="serverAddress">The server.</param>
    /// <param name="userName">The user name.</param>
    /// <param name="password">The password.</param>
    public void Connect(string serverAddress, string userName, string password)
    {
      Connect(serverAddress, FtpCommandConnection.defaultCommandPort, userName, password);
    }

    /// <summary>
    /// Connect to an FTP server.
    /// </summary>
    /// <param name="serverAddress">The server.</param>
    /// <param name="port">The port.</param>
    /// <param name="userName">The user name.</param>
    /// <param name="password">The password.</param>
    public void Connect(string serverAddress, int port, string userName, string password)
    {
      Connect(serverAddress, port, userName, password, null);
    }

    /// <summary>
    /// Connect to an FTP server.
    /// </summary>
    /// <param name="serverAddress">The server.</param>
    /// <param name="port">The port.</param>
    /// <param name="userName">The user name.</param>
    /// <param name="password">The password.</param>
    /// <param name="accountInformation">The account information, or null if not required.</param>
    public void Connect(string serverAddress, int port, string userName, string password, string accountInformation)
    {
      // Any previous session is closed first, so calling Connect on a connected client starts a
      // fresh login rather than stacking a second one.
      try
      {
        // Close the connection before a reconnect.
        Disconnect();

        // Initiate the command connection.
        ftpCommandConnection.Connect(serverAddress, port);

        // Get the connection response.
        FtpCommandReply reply = ftpCommandConnection.Receive();

        // Some servers first send a 1xx preliminary greeting and the real greeting after it.
        // Reading a second reply keeps the following login replies in step with the commands that
        // caused them.
        if (reply.IsPositivePreliminaryReply())
        {
          reply = ftpCommandConnection.Receive();
        }

        // Only a 2xx greeting lets the login go on. With anything else the FtpException carries
        // the reply for the caller to inspect.
        if (!reply.IsPositiveCompletionReply())
        {
          string message = "Failed to connect - " + reply.ToString();
          Ftp.Trace(message);
          throw new FtpException(message, reply);
        }

        // Send the user name if specified.
        if (userName != null)
        {
          // Reached only when a user name is given. With a null user name the greeting's 2xx reply
          // is still current, so the check that follows returns at once and no password or account
          // is sent.
          UserNameCommand userNameCommand = new UserNameCommand();
          userNameCommand.UserName = userName;
          ftpCommandConnection.Send(userNameCommand);

          reply = ftpCommandConnection.Receive();

          // A 3xx reply means the server wants a password next. A 2xx reply means it logged the
          // user in on the name alone.
          if (!reply.IsPositiveIntermediateReply() && !reply.IsPositiveCompletionReply())
          {
            string message = "User name error - " + reply.ToString();
            Ftp.Trace(message);
            throw new FtpException(message, reply);
          }
        }

        // A password may not be required for some FTP servers even if a user name is given.
        if (reply.IsPositiveCompletionReply()) return;

        // Send the password if specified.
        if (password != null)
        {
          // Reached only after a 3xx reply to USER. If the password is null here, no password is
          // sent and the flow moves on to the account step with that 3xx reply.
          PasswordCommand passwordCommand = new PasswordCommand();
          passwordCommand.Password = password;
          ftpCommandConnection.Send(passwordCommand);

          reply = ftpCommandConnection.Receive();

          // A 3xx reply here means the server also asks for an account, which the next block sends
          // when one is given.
          if (!reply.IsPositiveIntermediateReply() && !reply.IsPositiveCompletionReply())
          {
            string message = "Password error - " + reply.ToString();
            Ftp.Trace(message);
            throw new FtpException(message, reply);
          }
        }

        // An account may be required for some FTP servers even if a password is given.
        if (reply.IsPositiveCompletionReply()) return;

        if (accountInformation != null)
        {
          // ACCT is the last login step, so only a 2xx reply is accepted and an intermediate reply
          // counts as an error.
          AccountCommand accountCommand = new AccountCommand();
          accountCommand.AccountInformation = accountInformation;
          ftpCommandConnection.Send(accountCommand);

          reply = ftpCommandConnection.Receive();

          // If account information is null the method returns without sending ACCT, whatever the
          // last reply was.
          if (!reply.IsPositiveCompletionReply())
          {
            string message = "Account error - " + reply.ToString();
            Ftp.Trace(message);
            throw new FtpException(message, reply);
          }
        }
      }
      catch (FtpException ftpException)
      {
        // Only FtpException triggers this cleanup, so a failed login never leaves a half-open
        // command connection behind. Other exception types pass out of Connect unchanged.
        Disconnect();
        throw ftpException;
      }
    }

    /// <summary>
    /// Disconnects the command connection.
    /// </summary>
    public void Disconnect()
    {
      // QUIT is attempted only on a live command connection. The data connection below is closed
      // in every case.
      if (ftpCommandConnection.Connected)
      {
        // Quit with short-lived timeout.
        int sendTimeout    = ftpCommandConnection.SendTimeout;
        // The caller's timeouts are saved so that they can be restored after the short QUIT
        // limits. Without this, every later command would run with the one-second limits.
        int receiveTimeout = ftpCommandConnection.ReceiveTimeout;

        // Sending QUIT or reading its reply may fail or time out on a dead server. The failure is
        // traced and swallowed so that the socket is still closed.
        try
        {
          QuitCommand quitCommand = new QuitCommand();
          ftpCommandConnection.SendTimeout = commandSendTimeoutOnDisconnect;
          ftpCommandConnection.ReceiveTimeout = commandReceiveTimeoutOnDisconnect;

          ftpCommandConnection.Send(quitCommand);

          // The QUIT reply is read and thrown away. Its code does not affect the disconnect.
          ftpCommandConnection.Receive();
        }
        catch (Exception exception)
        {
          Ftp.Trace("Failed to quit - " + exception.ToString());
        }

        // The saved timeouts are restored before the socket is closed, so a later Connect on this
        // instance uses the user's settings again.
        ftpCommandConnection.SendTimeout = sendTimeout;
        ftpCommandConnection.ReceiveTimeout = receiveTimeout;

        // Close the connection.
        ftpCommandConnection.Disconnect();
      }

      // The data connection is always closed, even when the command connection was already down,
      // so no transfer socket outlives the session.
      ftpDataConnection.Disconnect();
    }

    /// <summary>
    /// Aborts the current data transfer operation.
    /// It is not guaranteed that the server will abort the data transfer.
    /// </summary>
    public void Abort()
    {
      // Send abort command to the server.
      AbortCommand abortCommand = new AbortCommand();
      // ABOR goes out on the command connection while the transfer is still in progress. The data
      // connection is then closed on this side before the reply is read, so the client stops
      // reading or writing transfer data whatever the server does.
      ftpCommandConnection.Send(abortCommand);
      ftpDataConnection.Disconnect();

      // Receive abort response from the server.
      FtpCommandReply reply = ftpCommandConnection.Receive();

      // A 2xx reply means the server aborted. Code 426 is also accepted as success, as explained
      // below. Any other reply throws.
      if (!reply.IsPositiveCompletionReply())
      {
        if (reply.ReplyCode == FtpCommandReply.transferAbortedReplyCode)
        {
          //
          // The server cannot immediately abort the transfer so it has closed the
          // data connection. Eventually, the operation will abort on the server. 
          //
          return;
        }

        string message = "Failed to abort - " + reply.ToString();
        Ftp.Trace(message);
        throw new FtpException(message, reply);
      }
    }

    /// <summary>
    /// Gets the remote system information.
    /// </summary>
    /// <returns>The remote system information.</returns>
    public string GetRemoteSystemInfo()
    {
      // Send system command to the server.
      SystemCommand systemCommand = new SystemCommand();
      // SYST is answered on the command connection and needs no data connection.
      ftpCommandConnection.Send(systemCommand);

      // Receive system response from the server.
      FtpCommandReply reply = ftpCommandConnection.Receive();
      // The text is read before the check, but it is returned only for a 2xx reply. On failure the
      // whole reply travels in the FtpException.
      string systemInfo = reply.Text;

      if (!reply.IsPositiveCompletionReply())
      {
        string message = "Failed to get system information - " + reply.ToString();
        Ftp.Trace(message);
        throw new FtpException(message, reply);
      }

      return systemInfo;
    }

    /// <summary>
    /// Gets the remote status.
    /// </summary>
    /// <returns>The remote status.</returns>
    public string GetRemoteStatus()
    {
      // Send status command to the server.
      StatusCommand statusCommand = new StatusCommand();
      // STAT without arguments asks the server for its status over the command connection.
      ftpCommandConnection.Send(statusCommand);

      // Receive status response from the server.
      FtpCommandReply reply = ftpCommandConnection.Receive();
      string systemStatus = reply.Text;

      // The status text may span several lines. It is returned as the reply text only when the
      // reply code is 2xx.
      if (!reply.IsPositiveCompletionReply())
      {
        string message = "Failed to get status - " + reply.ToString();
        Ftp.Trace(message);
        throw new FtpException(message, reply);
      }

      return systemStatus;
    }

    /// <summary>
    /// Send the site command with the specified arguments.
    /// </summary>
    /// <param name="arguments">The arguments.</param>
    /// <returns>The command response.</returns>
    public string SendSiteCommand(string arguments)
    {
      // The arguments go after SITE as given. Their meaning depends entirely on the server.
      SiteCommand siteCommand = new SiteCommand();
      siteCommand.Arguments = arguments;
      ftpCommandConnection.Send(siteCommand);

      FtpCommandReply reply = ftpCommandConnection.Receive();
      string text = reply.Text;

      // Any reply that is not 2xx throws, so a returned string always comes from a successful SITE
      // reply.
      if (!reply.IsPositiveCompletionReply())
      {
        string message = "Failed to get execute site command - " + reply.ToString();
        Ftp.Trace(message);
        throw new FtpException(message, reply);
      }

      return text;
    }

    /// <summary>
    /// Send a quote (raw) command with the specified text.
    /// </summary>
    /// <param name="command">The command and arguments.</param>
    /// <returns>The command response.</returns>
    public string SendQuoteCommand(string command)
    {
      // The command text is sent as it stands, with null as the second argument.
      ftpCommandConnection.Send(command, null);
      // Unlike the other command methods, no reply code is checked here. A negative reply comes
      // back as a string and does not throw.
      return ftpCommandConnection.ReceiveCommandReplyString();
    }

    /// <summary>
    /// Begins an asynchronous connect.
    /// On completion, a ConnectCompleted event is raised.
    /// </summary>
    /// <param name="serverAddress">The server.</param>
    /// <returns>An IAsyncResult that references the asynchronous connect.</returns>
    public IAsyncResult BeginConnect(string serverAddress)
    {
      // The asynchronous overloads use the same defaults as the synchronous ones: port 21 and the
      // anonymous credentials.
      return BeginConnect(serverAddress, FtpCommandConnection.defaultCommandPort, anonymousUserName, anonymousPassword);
    }

    /// <summary>
    /// Begins an asynchronous connect.
    /// On completion, a ConnectCompleted event is raised.
    /// </summary>
    /// <param name="serverAddress">The server.</param>
    /// <param name="userName">The user name.</param>
    /// <param name="password">The password.</param>
    /// <returns>An IAsyncResult that references the asynchronous connect.</returns>
    public IAsyncResult BeginConnect(string serverAddress, string userName, string password)
    {
      return BeginConnect(serverAddress, FtpCommandConnection.defaultCommandPort, userName, password);
    }

    /// <summary>
    /// Begins an asynchronous connect.
    /// On completion, a ConnectCompleted event is raised.
    /// </summary>
    /// <param name="serverAddress">The server.</param>
    /// <param name="userName">The user name.</param>
    /// <param name="password">The password.</param>
    /// <param name="stateObject">A user-defined object that qualifies or contains information about an asynchronous operation.</param>
    /// <returns>An IAsyncResult that references the asynchronous connect.</returns>
    public IAsyncResult BeginConnect(string serverAddress, string userName, string password, object stateObject)
    {
      return BeginConnect(serverAddress, FtpCommandConnection.defaultCommandPort, userName, password, stateObject);
    }

    /// <summary>
    /// Begins an asynchronous connect.
    /// </summary>
    /// <param name="serverAddress">The server.</param>
    /// <param name="userName">The user name.</param>
    /// <param name="password">The password.</param>
    /// <param name="stateObject">A user-defined object that qualifies or contains information about an asynchronous operation.</param>
    /// <param name="asyncCallback">An AsyncCallback delegate that references the method to invoke when the operation completes.</param>
    /// <returns>An IAsyncResult that references the asynchronous connect.</returns>
    public IAsyncResult BeginConnect(string serverAddress, string userName, string password, object stateObject, AsyncCallback asyncCallback)
    {
      // Passing a custom callback replaces the built-in one. ConnectCompleted is then not raised,
      // and the callback must call EndConnect itself.
      return BeginConnect(serverAddress, FtpCommandConnection.defaultCommandPort, userName, password, stateObject, asyncCallback);
    }

    /// <summary>
    /// Begins an asynchronous connect.
    /// On completion, a ConnectCompleted event is raised.
    /// </summary>
    /// <param name="serverAddress">The server.</param>
    /// <param name="port">The port.</param>
    /// <param name="userName">The user name.</param>
    /// <param name="password">The password.</param>
    /// <returns>An IAsyncResult that references the asynchronous connect.</returns>
    public IAsyncResult BeginConnect(string serverAddress, int port, string userName, string password)
    {
      // The cast to string picks the overload that takes account information. A bare null would be
      // ambiguous between the string and object overloads.
      return BeginConnect(serverAddress, port, userName, password, (string) null);
    }

    /// <summary>
    /// Begins an asynchronous connect.
    /// On completion, a ConnectCompleted event is raised.
    /// </summary>
    /// <param name="serverAddress">The server.</param>
    /// <param name="port">The port.</param>
    /// <param name="userName">The user name.</param>
    /// <param name="password">The password.</param>
    /// <param name="stateObject">A user-defined object that qualifies or contains information about an asynchronous operation.</param>
    /// <returns>An IAsyncResult that references the asynchronous connect.</returns>
    public IAsyncResult BeginConnect(string serverAddress, int port, string userName, string password, object stateObject)
    {
      // With the built-in callback, completion raises ConnectCompleted. The state object is then
      // available through the IAsyncResult in the event arguments.
      return BeginConnect(serverAddress, port, userName, password, stateObject, new AsyncCallback(ConnectAsyncCallback));
    }

    /// <summary>
    /// Begins an asynchronous connect.
    /// </summary>
    /// <param name="serverAddress">The server.</param>
    /// <param name="port">The port.</param>
    /// <param name="userName">The user name.</param>
    /// <param name="password">The password.</param>
    /// <param name="stateObject">A user-defined object that qualifies or contains information about an asynchronous operation.</param>
    /// <param name="asyncCallback">An AsyncCallback delegate that references the method to invoke when the operation completes.</param>
    /// <returns>An IAsyncResult that references the asynchronous connect.</returns>
    public IAsyncResult BeginConnect(string serverAddress, int port, string userName, string password, object stateObject, AsyncCallback asyncCallback)
    {
      // The delegate's BeginInvoke runs Connect on a thread-pool thread. This is why completion
      // callbacks arrive off the user interface thread unless a SynchronizingObject is set.
      ConnectCallback connectCallback = new ConnectCallback(Connect); 
      // No account information is passed on this path, so the login ends after the user name and
      // password steps.
      return connectCallback.BeginInvoke(serverAddress, port, userName, password, null, asyncCallback, stateObject);
    }

    /// <summary>
    /// Begins an asynchronous connect.
    /// On completion, a ConnectCompleted event is raised.
    /// </summary>
    /// <param name="serverAddress">The server.</param>
    /// <param name="port">The port.</param>
    /// <param name="userName">The user name.</param>
    /// <param name="password">The password.</param>
    /// <param name="accountInformation">The account information, or null if not required.</param>
    /// <returns>An IAsyncResult that references the asynchronous connect.</returns>
    public IAsyncResult BeginConnect(string serverAddress, int port, string userName, string password, string accountInformation)
    {
      // The cast to object picks the state-object overload and avoids ambiguity with the string
      // account parameter.
      return BeginConnect(serverAddress, port, userName, password, accountInformation, (object) null);
    }

    /// <summary>
    /// Begins an asynchronous connect.
    /// On completion, a ConnectCompleted event is raised.
    /// </summary>
    /// <param name="serverAddress">The server.</param>
    /// <param name="port">The port.</param>
    /// <param name="userName">The user name.</param>
    /// <param name="password">The password.</param>
    /// <param name="accountInformation">The account information, or null if not required.</param>
    /// <param name="stateObject">A user-defined object that qualifies or contains information about an asynchronous operation.</param>
    /// <returns>An IAsyncResult that references the asynchronous connect.</returns>
    public IAsyncResult BeginConnect(string serverAddress, int port, string userName, string password, string accountInformation, object stateObject)
    {
      return BeginConnect(serverAddress, port, userName, password, accountInformation, stateObject, new AsyncCallback(ConnectAsyncCallback));
    }

    /// <summary>
    /// Begins an asynchronous connect.
    /// </summary>
    /// <param name="serverAddress">The server.</param>
    /// <param name="port">The port.</param>
    /// <param name="userName">The user name.</param>
    /// <param name="password">The password.</param>
    /// <param name="accountInformation">The account information, or null if not required.</param>
    /// <param name="stateObject">A user-defined object that qualifies or contains information about an asynchronous operation.</param>
    /// <param name="asyncCallback">An AsyncCallback delegate that references the method to invoke when the operation completes.</param>
    /// <returns>An IAsyncResult that references the asynchronous connect.</returns>
    public IAsyncResult BeginConnect(string serverAddress, int port, string userName, string password, string accountInformation, object stateObject, AsyncCallback asyncCallback)
    {
      // The delegate wraps the five-argument Connect, which is the only synchronous overload that
      // matches its signature.
      ConnectCallback connectCallback = new ConnectCallback(Connect); 
      return connectCallback.BeginInvoke(serverAddress, port, userName, password, accountInformation, asyncCallback, stateObject);
    }

    /// <summary>
    /// Ends a pending asynchronous connection request.
    /// </summary>
    /// <param name="asyncResult">An IAsyncResult object returned by a call to BeginConnect.</param>
    public void EndConnect(IAsyncResult asyncResult)
    {
      // The cast succeeds only for an IAsyncResult returned by BeginConnect on a delegate.
      // EndInvoke then rethrows any exception from the background Connect, such as an FtpException
      // for a refused login.
      ConnectCallback connectCallback = (ConnectCallback) ((System.Runtime.Remoting.Messaging.AsyncResult) asyncResult).AsyncDelegate;
      connectCallback.EndInvoke(asyncResult);
    }


    /// <summary>
    /// Begins an asynchronous abort.
    /// The abort is complete when the AbortCompleted event occurs, passing the user-defined object as the event parameter.
    /// </summary>
    /// <returns>An IAsyncResult that references the asynchronous abort.</returns>
    public IAsyncResult BeginAbort()
    {
      return BeginAbort(null);
    }
    
    /// <summary>
    /// Begins an asynchronous abort.
    /// The abort is complete when the AbortCompleted event occurs, passing the user-defined object as the event parameter.
    /// </summary>
    /// <param name="stateObject">A user-defined object that qualifies or contains information about an asynchronous operation.</param>
    /// <returns>An IAsyncResult that references the asynchronous abort.</returns>
    public IAsyncResult BeginAbort(object stateObject)
    {
      // The built-in callback raises AbortCompleted. Abort normally runs while another operation
      // is busy, so it is started on its own pool thread.
      return BeginAbort(stateObject, new AsyncCallback(AbortAsyncCallback));
    }
    
    /// <summary>
    /// Begins an asynchronous abort.
    /// </summary>
    /// <param name="stateObject">A user-defined object that qualifies or contains information about an asynchronous operation.</param>
    /// <param name="asyncCallback">An AsyncCallback delegate that references the method to invoke when the operation completes.</param>
    /// <returns>An IAsyncResult that references the asynchronous abort.</returns>
    public IAsyncResult BeginAbort(object stateObject, AsyncCallback asyncCallback)
    {
      // Abort shares the command connection with the transfer it cancels. Both threads use the
      // same connection object at once.
      AbortCallback abortCallback = new AbortCallback(Abort); 
      return abortCallback.BeginInvoke(asyncCallback, stateObject);
    }

    
    /// <summary>
    /// Ends a pending asynchronous abort request.
    /// </summary>
    /// <param name="asyncResult">An IAsyncResult object returned by a call to BeginAbort.</param>
    public void EndAbort(IAsyncResult asyncResult)
    {
      // EndAbort must be given the IAsyncResult from BeginAbort, or the delegate cast fails.
      // Failures from the server's abort reply surface here as FtpException.
      AbortCallback abortCallback = (AbortCallback) ((System.Runtime.Remoting.Messaging.AsyncResult) asyncResult).AsyncDelegate;
      abortCallback.EndInvoke(asyncResult);
    }

    /// <summary>
    /// Begins an asynchronous get remote system information.
    /// The get remote system information is complete when the GetRemoteSystemInfoCompleted event occurs, 
    /// passing the user-defined object as the event parameter.
    /// </summary>
    /// <returns>An IAsyncResult that references the asynchronous operation.</returns>
    public IAsyncResult BeginGetRemoteSystemInfo()
    {
      return BeginGetRemoteSystemInfo(null);
    }
    
    /// <summary>
    /// Begins an asynchronous get remote system information.
    /// The get remote system information is complete when the GetRemoteSystemInfoCompleted event occurs, 
    /// passing the user-defined object as the event parameter.
    /// </summary>
    /// <param name="stateObject">A user-defined object that qualifies or contains information about an asynchronous operation.</param>
    /// <returns>An IAsyncResult that references the asynchronous operation.</returns>
    public IAsyncResult BeginGetRemoteSystemInfo(object stateObject)
    {
      return BeginGetRemoteSystemInfo(stateObject, new AsyncCallback(GetRemoteSystemInfoAsyncCallback));
    }
    
    /// <summary>
    /// Begins an asynchronous get remote system information.
    /// </summary>
    /// <param name="stateObject">A user-defined object that qualifies or contains information about an asynchronous operation.</param>
    /// <param name="asyncCallback">An AsyncCallback delegate that references the method to invoke when the operation completes.</param>
    /// <returns>An IAsyncResult that references the asynchronous operation.</returns>
    public IAsyncResult BeginGetRemoteSystemInfo(object stateObject, AsyncCallback asyncCallback)
    {
      // The wrapped method is the synchronous GetRemoteSystemInfo, so its reply checks and
      // exceptions apply unchanged.
      GetRemoteSystemInfoCallback getRemoteSystemInfoCallback = new GetRemoteSystemInfoCallback(GetRemoteSystemInfo); 
      return getRemoteSystemInfoCallback.BeginInvoke(asyncCallback, stateObject);
    }

    
    /// <summary>
    /// Ends a pending asynchronous get remote system information request.
    /// </summary>
    /// <param name="asyncResult">An IAsyncResult object returned by a call to BeginGetRemoteSystemInfo.</param>
    /// <returns>The remote system information.</returns>
    public string EndGetRemoteSystemInfo(IAsyncResult asyncResult)
    {
      // EndInvoke returns the system text, or rethrows the FtpException raised on the worker
      // thread.
      GetRemoteSystemInfoCallback getRemoteSystemInfoCallback = (GetRemoteSystemInfoCallback) ((System.Runtime.Remoting.Messaging.AsyncResult) asyncResult).AsyncDelegate;
      return getRemoteSystemInfoCallback.EndInvoke(asyncResult);
    }

    /// <summary>
    /// Begins an asynchronous get remote status.
    /// The get remote status is complete when the GetRemoteStatusCompleted event occurs, 
    /// passing the user-defined object as the event parameter.
    /// </summary>
    /// <returns>An IAsyncResult that references the asynchronous operation.</returns>
    public IAsyncResult BeginGetRemoteStatus()
    {
      return BeginGetRemoteStatus(null);
    }
    
    /// <summary>
    /// Begins an asynchronous get remote status.
    /// The get remote status is complete when the GetRemoteStatusCompleted event occurs, 
    /// passing the user-defined object as the event parameter.
    /// </summary>
    /// <param name="stateObject">A user-defined object that qualifies or contains information about an asynchronous operation.</param>
    /// <returns>An IAsyncResult that references the asynchronous operation.</returns>
    public IAsyncResult BeginGetRemoteStatus(object stateObject)
    {
      return BeginGetRemoteStatus(stateObject, new AsyncCallback(GetRemoteStatusAsyncCallback));
    }
    
    /// <summary>
    /// Begins an asynchronous get remote status.
    /// </summary>
    /// <param name="stateObject">A user-defined object that qualifies or contains information about an asynchronous operation.</param>
    /// <param name="asyncCallback">An AsyncCallback delegate that references the method to invoke when the operation completes.</param>
    /// <returns>An IAsyncResult that references the asynchronous operation.</returns>
    public IAsyncResult BeginGetRemoteStatus(object stateObject, AsyncCallback asyncCallback)
    {
      // This runs the synchronous GetRemoteStatus on a pool thread.
      GetRemoteStatusCallback getRemoteStatusCallback = new GetRemoteStatusCallback(GetRemoteStatus); 
      return getRemoteStatusCallback.BeginInvoke(asyncCallback, stateObject);
    }

    
    /// <summary>
    /// Ends a pending asynchronous get remote status request.
    /// </summary>
    /// <param name="asyncResult">An IAsyncResult object returned by a call to BeginGetRemoteStatus.</param>
    /// <returns>The remote status.</returns>
    public string EndGetRemoteStatus(IAsyncResult asyncResult)
    {
      // EndInvoke returns the status text or rethrows the worker's exception.
      GetRemoteStatusCallback getRemoteStatusCallback = (GetRemoteStatusCallback) ((System.Runtime.Remoting.Messaging.AsyncResult) asyncResult).AsyncDelegate;
      return getRemoteStatusCallback.EndInvoke(asyncResult);
    }

    /// <summary>
    /// Begins an asynchronous send site command.
    /// The send site command is complete when the SiteCommandCompleted event occurs, 
    /// passing the user-defined object as the event parameter.
    /// </summary>
    /// <param name="arguments">The site command arguments.</param>
    /// <returns>An IAsyncResult that references the asynchronous operation.</returns>
    public IAsyncResult BeginSendSiteCommand(string arguments)
    {
      return BeginSendSiteCommand(arguments, null);
    }
    
    /// <summary>
    /// Begins an asynchronous send site command.
    /// The send site command is complete when the SiteCommandCompleted event occurs, 
    /// passing the user-defined object as the event parameter.
    /// </summary>
    /// <param name="arguments">The site command arguments.</param>
    /// <param name="stateObject">A user-defined object that qualifies or contains information about an asynchronous operation.</param>
    /// <returns>An IAsyncResult that references the asynchronous operation.</returns>
    public IAsyncResult BeginSendSiteCommand(string arguments, object stateObject)
    {
      return BeginSendSiteCommand(arguments, stateObject, new AsyncCallback(SendSiteCommandAsyncCallback));
    }
    
    /// <summary>
    /// Begins an asynchronous send site command.
    /// </summary>
    /// <param name="arguments">The site command arguments.</param>
    /// <param name="stateObject">A user-defined object that qualifies or contains information about an asynchronous operation.</param>
    /// <param name="asyncCallback">An AsyncCallback delegate that references the method to invoke when the operation completes.</param>
    /// <returns>An IAsyncResult that references the asynchronous operation.</returns>
    public IAsyncResult BeginSendSiteCommand(string arguments, object stateObject, AsyncCallback asyncCallback)
    {
      // This runs SendSiteCommand on a pool thread. The arguments are captured when Begin is
      // called.
      SendSiteCommandCallback sendSiteCommandCallback = new SendSiteCommandCallback(SendSiteCommand); 
      return sendSiteCommandCallback.BeginInvoke(arguments, asyncCallback, stateObject);
    }

    /// <summary>
    /// Ends a pending asynchronous send site command request.
    /// </summary>
    /// <param name="asyncResult">An IAsyncResult object returned by a call to BeginSendSiteCommand.</param>
    /// <returns>The site command response.</returns>
    public string EndSendSiteCommand(IAsyncResult asyncResult)
    {
      // EndInvoke returns the SITE reply text or rethrows the FtpException from a non-2xx reply.
      SendSiteCommandCallback sendSiteCommandCallback = (SendSiteCommandCallback) ((System.Runtime.Remoting.Messaging.AsyncResult) asyncResult).AsyncDelegate;
      return sendSiteCommandCallback.EndInvoke(asyncResult);
    }

    /// <summary>
    /// Begins an asynchronous send quote command.
    /// The send quote command is complete when the QuoteCommandCompleted event occurs, 
    /// passing the user-defined object as the event parameter.
    /// </summary>
    /// <param name="command">The quote command and arguments.</param>
    /// <returns>An IAsyncResult that references the asynchronous operation.</returns>
    public IAsyncResult BeginSendQuoteCommand(string command)
    {
      return BeginSendQuoteCommand(command, null);
    }
    
    /// <summary>
    /// Begins an asynchronous send quote command.
    /// The send quote command is complete when the QuoteCommandCompleted event occurs, 
    /// passing the user-defined object as the event parameter.
    /// </summary>
    /// <param name="command">The quote command and arguments.</param>
    /// <param name="stateObject">A user-defined object that qualifies or contains information about an asynchronous operation.</param>
    /// <returns>An IAsyncResult that references the asynchronous operation.</returns>
    public IAsyncResult BeginSendQuoteCommand(string command, object stateObject)
    {
      return BeginSendQuoteCommand(command, stateObject, new AsyncCallback(SendQuoteCommandAsyncCallback));
    }
    
    /// <summary>
    /// Begins an asynchronous send quote command.
    /// </summary>
    /// <param name="command">The quote command and arguments.</param>
    /// <param name="stateObject">A user-defined object that qualifies or contains information about an asynchronous operation.</param>
    /// <param name="asyncCallback">An AsyncCallback delegate that references the method to invoke when the operation completes.</param>
    /// <returns>An IAsyncResult that references the asynchronous operation.</returns>
    public IAsyncResult BeginSendQuoteCommand(string command, object stateObject, AsyncCallback asyncCallback)
    {
      // This runs SendQuoteCommand on a pool thread. It performs no reply-code check, so a
      // negative server reply does not make EndSendQuoteCommand throw.
      SendQuoteCommandCallback sendQuoteCommandCallback = new SendQuoteCommandCallback(SendQuoteCommand); 
      return sendQuoteCommandCallback.BeginInvoke(command, asyncCallback, stateObject);
    }

    /// <summary>
    /// Ends a pending asynchronous send quote command request.
    /// </summary>
    /// <param name="asyncResult">An IAsyncResult object returned by a call to BeginSendQuoteCommand.</param>
    /// <returns>The command response.</returns>
    public string EndSendQuoteCommand(IAsyncResult asyncResult)
    {
      // EndInvoke returns the raw reply string. Only connection-level failures surface as
      // exceptions here.
      SendQuoteCommandCallback sendQuoteCommandCallback = (SendQuoteCommandCallback) ((System.Runtime.Remoting.Messaging.AsyncResult) asyncResult).AsyncDelegate;
      return sendQuoteCommandCallback.EndInvoke(asyncResult);
    }

    /// <summary>
    /// Called when an asynchronous connection is complete.
    /// </summary>
    /// <param name="asyncResult">The status of the asynchronous operation.</param>
    private void ConnectAsyncCallback(IAsyncResult asyncResult)
    {
      // This callback runs on the pool thread that finished the connect. It only forwards to the
      // event raiser, which decides which thread handlers run on.
      OnConnectCompleted(asyncResult);
    }

    private void AbortAsyncCallback(IAsyncResult asyncResult)
    {
      OnAbortCompleted(asyncResult);
    }

    private void GetRemoteSystemInfoAsyncCallback(IAsyncResult asyncResult)
    {
      OnGetRemoteSystemInfoCompleted(asyncResult);
    }

    private void GetRemoteStatusAsyncCallback(IAsyncResult asyncResult)
    {
      OnGetRemoteStatusCompleted(asyncResult);
    }

    private void SendSiteCommandAsyncCallback(IAsyncResult asyncResult)
    {
      OnSendSiteCommandCompleted(asyncResult);
    }

    private void SendQuoteCommandAsyncCallback(IAsyncResult asyncResult)
    {
      OnSendQuoteCommandCompleted(asyncResult);
    }

    /// <summary>
    /// The ConnectCompleted event is raised when an asynchronous operation 
    /// to connect an FTP client instance has completed.
    /// </summary>
    private void OnConnectCompleted(IAsyncResult asyncResult)
    {
      // Nothing is raised when no handler is attached. The operation's result and any exception
      // then stay unobserved unless EndConnect is called some other way.
      if (ConnectCompleted != null)
      {
        // BeginInvoke posts the event and returns without waiting, so the pool thread is not
        // blocked by the handler. The event arguments carry the IAsyncResult, so the handler can
        // call EndConnect.
        if (synchronizingObject != null)
        {
          // Marshal the events to the thread provided.
          synchronizingObject.BeginInvoke(ConnectCompleted, new object[] {this, new FtpOperationCompletedEventArgs(asyncResult)});
        }
        else
        {
          // Raise the event on the current thread.
          ConnectCompleted(this, new FtpOperationCompletedEventArgs(asyncResult));
        }
      }
    }

    /// <summary>
    /// The AbortCompleted event is raised when an asynchronous operation 
    /// to abort an FTP transfer has completed.
    /// </summary>
    private void OnAbortCompleted(IAsyncResult asyncResult)
    {
      // The same dispatch rule applies to all completion events: posted to the synchronizing
      // thread if one is set, otherwise run directly on the worker thread.
      if (AbortCompleted != null)
      {
        if (synchronizingObject != null)
        {
          // Marshal the events to the thread provided.
          synchronizingObject.BeginInvoke(AbortCompleted, new object[] {this, new FtpOperationCompletedEventArgs(asyncResult)});
        }
        else
        {
          // Raise the event on the current thread.
          AbortCompleted(this, new FtpOperationCompletedEventArgs(asyncResult));
        }
      }
    }

    /// <summary>
    /// The GetRemoteSystemInfoCompleted event is raised when an asynchronous operation 
    /// to get remote system information has completed.
    /// </summary>
    private void OnGetRemoteSystemInfoCompleted(IAsyncResult asyncResult)
    {
      // Handlers should call EndGetRemoteSystemInfo with the IAsyncResult in the arguments to get
      // the text or the exception.
      if (GetRemoteSystemInfoCompleted != null)
      {
        if (synchronizingObject != null)
        {
          // Marshal the events to the thread provided.
          synchronizingObject.BeginInvoke(GetRemoteSystemInfoCompleted, new object[] {this, new FtpOperationCompletedEventArgs(asyncResult)});
        }
        else
        {
          // Raise the event on the current thread.
          GetRemoteSystemInfoCompleted(this, new FtpOperationCompletedEventArgs(asyncResult));
        }
      }
    }

    /// <summary>
    /// The GetRemoteStatusCompleted event is raised when an asynchronous operation 
    /// to get remote status has completed.
    /// </summary>
    private void OnGetRemoteStatusCompleted(IAsyncResult asyncResult)
    {
      // Handlers should call EndGetRemoteStatus with the IAsyncResult in the arguments to get the
      // text or the exception.
      if (GetRemoteStatusCompleted != null)
      {
        if (synchronizingObject != null)
        {
          // Marshal the events to the thread provided.
          synchronizingObject.BeginInvoke(GetRemoteStatusCompleted, new object[] {this, new FtpOperationCompletedEventArgs(asyncResult)});
        }
        else
        {
          // Raise the event on the current thread.
          GetRemoteStatusCompleted(this, new FtpOperationCompletedEventArgs(asyncResult));
        }
      }
    }

    /// <summary>
    /// The SiteCommandCompleted event is raised when an asynchronous operation
    /// to send a remote site command has completed.
    /// </summary>
    private void OnSendSiteCommandCompleted(IAsyncResult asyncResult)
    {
      // Handlers should call EndSendSiteCommand with the IAsyncResult in the arguments to get the
      // text or the exception.
      if (SiteCommandCompleted != null)
      {
        if (synchronizingObject != null)
        {
          // Marshal the events to the thread provided.
          synchronizingObject.BeginInvoke(SiteCommandCompleted, new object[] {this, new FtpOperationCompletedEventArgs(asyncResult)});
        }
        else
        {
          // Raise the event on the current thread.
          SiteCommandCompleted(this, new FtpOperationCompletedEventArgs(asyncResult));
        }
      }
    }

    /// <summary>
    /// The QuoteCommandCompleted event is raised when an asynchronous operation
    /// to send a quote command has completed.
    /// </summary>
    private void OnSendQuoteCommandCompleted(IAsyncResult asyncResult)
    {
      // Handlers should call EndSendQuoteCommand with the IAsyncResult in the arguments to get the
      // raw reply.
      if (QuoteCommandCompleted != null)
      {
        if (synchronizingObject != null)
        {
          // Marshal the events to the thread provided.
          synchronizingObject.BeginInvoke(QuoteCommandCompleted, new object[] {this, new FtpOperationCompletedEventArgs(asyncResult)});
        }
        else
        {
          // Raise the event on the current thread.
          QuoteCommandCompleted(this, new FtpOperationCompletedEventArgs(asyncResult));
        }
      }
    }

    /// <summary>
    /// Trace events are forwarded on whatever thread the command connection raises them. No
    /// marshalling through the SynchronizingObject happens here.
    /// </summary>
    private void OnCommandTraced(object sender, CommandTracedEventArgs e)
    {
      if (this.CommandTraced != null)
      {
        this.CommandTraced(sender, e);
      }
    }

    private ISynchronizeInvoke    synchronizingObject;
    /// <summary>
    /// Auto is the default data connection type until the DataConnectionType property is set.
    /// </summary>
    private DataConnectionType    dataConnectionType = DataConnectionType.Auto;
    /// <summary>
    /// Both connections are created with the client and reused across reconnects. Disconnect closes
    /// their sockets but keeps the objects and their settings.
    /// </summary>
    private FtpCommandConnection  ftpCommandConnection = new FtpCommandConnection();
    private FtpDataConnection     ftpDataConnection = new FtpDataConnection();
    private RemoteDirectory       remoteDirectory;
    private RemoteFile            remoteFile;
    private MultiFile             multiFile;

    /// <summary>
    /// The delegate signatures match the synchronous methods exactly. This lets their BeginInvoke
    /// and EndInvoke provide the asynchronous pattern, with the callback and state object added as
    /// the last two BeginInvoke parameters.
    /// </summary>
    private delegate void     ConnectCallback(string serverAddress, int port, string userName, string password, string accountInformation);
    private delegate void     AbortCallback();
    private delegate string   GetRemoteSystemInfoCallback();
    private delegate string   GetRemoteStatusCallback();
    private delegate string   SendSiteCommandCallback(string arguments);
    private delegate string   SendQuoteCommandCallback(string command);
  }
}
