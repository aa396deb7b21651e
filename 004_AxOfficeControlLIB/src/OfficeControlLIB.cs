/*
 * Defines one argument class per control event, each a plain holder whose public, writable fields
 * its constructor fills, plus one matching delegate type per class that takes an untyped sender
 * and that argument. Each constructor copies its parameters into the fields of the same name with
 * no checks, so null strings, null objects and any int are stored as given. Every argument type is
 * a class, so a handler gets a reference to the instance the caller built, and a field it assigns,
 * such as isCancel, stays changed on that instance after it returns.
 */
namespace AxOfficeControlLIB {
	using System.Runtime.InteropServices;

	public class IDOfficeCtlEvents_OnSecSignSetInfoEvent {
		public string username;
		public int signType;
		/// <summary>
		/// Typed as object, so whatever the caller passes is kept as is and a reader must test and
		/// cast it before use.
		/// </summary>
		public object secSignObject;

		public IDOfficeCtlEvents_OnSecSignSetInfoEvent(string username, int signType, object secSignObject) {
			this.username = username;
			this.signType = signType;
			this.secSignObject = secSignObject;
		}
	}

	public class IDOfficeCtlEvents_AfterPublishAsPDFToURLEvent {
		public string retData;
		/// <summary>
		/// Held as object, unlike the int statusCode of the print event, so a reader must check its
		/// runtime type before unboxing.
		/// </summary>
		public object errorCode;

		public IDOfficeCtlEvents_AfterPublishAsPDFToURLEvent(string retData, object errorCode) {
			this.retData = retData;
			this.errorCode = errorCode;
		}
	}

	/// <summary>
	/// Carries the same fields as the plain OnBeforeDoSecSign argument plus ekeySN, but it is a
	/// separate type, so a handler for one delegate cannot be attached to the other.
	/// </summary>
	public class IDOfficeCtlEvents_OnBeforeDoSecSignFromEkeyEvent {
		public string username;
		public string signName;
		public string signUser;
		public string signSN;
		public string ekeySN;
		/// <summary>
		/// Starts at whatever the caller passed; a handler may overwrite it, and the change is
		/// visible through the same instance afterwards.
		/// </summary>
		public bool isCancel;

		public IDOfficeCtlEvents_OnBeforeDoSecSignFromEkeyEvent(string username, string signName, string signUser, string signSN, string ekeySN, bool isCancel) {
			this.username = username;
			this.signName = signName;
			this.signUser = signUser;
			this.signSN = signSN;
			this.ekeySN = ekeySN;
			this.isCancel = isCancel;
		}
	}

	public class IDOfficeCtlEvents_OnBeforeDoSecSignEvent {
		public string username;
		public string signName;
		public string signUser;
		public string signSN;
		public bool isCancel;

		public IDOfficeCtlEvents_OnBeforeDoSecSignEvent(string username, string signName, string signUser, string signSN, bool isCancel) {
			this.username = username;
			this.signName = signName;
			this.signUser = signUser;
			this.signSN = signSN;
			this.isCancel = isCancel;
		}
	}

	public class IDOfficeCtlEvents_BeforeDocUploadedEvent {
		/// <summary>
		/// Held as object with no conversion, so the runtime type is whatever the raising side
		/// supplied.
		/// </summary>
		public object controlFileData;

		public IDOfficeCtlEvents_BeforeDocUploadedEvent(object controlFileData) {
			this.controlFileData = controlFileData;
		}
	}

	public class IDOfficeCtlEvents_OnPPTBeforeRightClickEvent {
		/// <summary>
		/// The PPT and Word right-click arguments have the same two fields, yet each needs its own
		/// handler type.
		/// </summary>
		public object selection;
		public bool isCancel;

		public IDOfficeCtlEvents_OnPPTBeforeRightClickEvent(object selection, bool isCancel) {
			this.selection = selection;
			this.isCancel = isCancel;
		}
	}

	public class IDOfficeCtlEvents_OnWordBeforeRightClickEvent {
		public object selection;
		public bool isCancel;

		public IDOfficeCtlEvents_OnWordBeforeRightClickEvent(object selection, bool isCancel) {
			this.selection = selection;
			this.isCancel = isCancel;
		}
	}

	public class IDOfficeCtlEvents_OnPrintPrnFromURLEventEvent {
		/// <summary>
		/// An int here, whereas the status codes of OnStatusChange and AfterOpenFromURL are object
		/// and need unboxing.
		/// </summary>
		public int statusCode;
		public string uRL;
		public string docName;
		public string moreInfo;

		public IDOfficeCtlEvents_OnPrintPrnFromURLEventEvent(int statusCode, string uRL, string docName, string moreInfo) {
			this.statusCode = statusCode;
			this.uRL = uRL;
			this.docName = docName;
			this.moreInfo = moreInfo;
		}
	}

	public class IDOfficeCtlEvents_OnDocActivatedEvent {
		public bool isActivated;

		public IDOfficeCtlEvents_OnDocActivatedEvent(bool isActivated) {
			this.isActivated = isActivated;
		}
	}

	public class IDOfficeCtlEvents_BeforeAddSignEvent {
		public string signName;
		public string signUser;
		/// <summary>
		/// A handler can set this to true, and any code holding the same instance then reads true.
		/// </summary>
		public bool isCancel;

		public IDOfficeCtlEvents_BeforeAddSignEvent(string signName, string signUser, bool isCancel) {
			this.signName = signName;
			this.signUser = signUser;
			this.isCancel = isCancel;
		}
	}

	public class IDOfficeCtlEvents_BeforeOriginalMenuCommandEvent {
		public string menuTitle;
		public bool isCancel;

		public IDOfficeCtlEvents_BeforeOriginalMenuCommandEvent(string menuTitle, bool isCancel) {
			this.menuTitle = menuTitle;
			this.isCancel = isCancel;
		}
	}

	public class IDOfficeCtlEvents_AfterOpenFromURLEvent {
		public object document;
		public object statusCode;

		/// <summary>
		/// With [Optional] and no default value, a C# caller may leave statusCode out; the compiler
		/// then passes Type.Missing rather than null for this object parameter, so new
		/// IDOfficeCtlEvents_AfterOpenFromURLEvent(doc) stores Missing.Value and a test for null
		/// will not detect the omission.
		/// </summary>
		public IDOfficeCtlEvents_AfterOpenFromURLEvent(object document, [Optional] object statusCode) {
			this.document = document;
			this.statusCode = statusCode;
		}
	}

	public class IDOfficeCtlEvents_OnCustomMenuCmd2Event {
		/// <summary>
		/// menuPos, subMenuPos and subsubMenuPos are stored as passed, so (1, 2, 0, caption, 5)
		/// gives menuPos 1, subMenuPos 2, subsubMenuPos 0 and myMenuID 5 with no range or base
		/// adjustment.
		/// </summary>
		public int menuPos;
		public int subMenuPos;
		public int subsubMenuPos;
		public string menuCaption;
		public int myMenuID;

		public IDOfficeCtlEvents_OnCustomMenuCmd2Event(int menuPos, int subMenuPos, int subsubMenuPos, string menuCaption, int myMenuID) {
			this.menuPos = menuPos;
			this.subMenuPos = subMenuPos;
			this.subsubMenuPos = subsubMenuPos;
			this.menuCaption = menuCaption;
			this.myMenuID = myMenuID;
		}
	}

	public class IDOfficeCtlEvents_OnSheetChangeEvent {
		public string sheetName;
		/// <summary>
		/// Row and column are stored unchanged, with no shift between zero-based and one-based
		/// numbering; row 3, col 2 stays 3 and 2.
		/// </summary>
		public int row;
		public int col;

		public IDOfficeCtlEvents_OnSheetChangeEvent(string sheetName, int row, int col) {
			this.sheetName = sheetName;
			this.row = row;
			this.col = col;
		}
	}

	public class IDOfficeCtlEvents_OnWordWPSSelChangeEvent {
		public object selection;

		public IDOfficeCtlEvents_OnWordWPSSelChangeEvent(object selection) {
			this.selection = selection;
		}
	}

	public class IDOfficeCtlEvents_OnSheetBeforeRightClickEvent {
		public string sheetName;
		public int row;
		public int col;
		/// <summary>
		/// Extends the sheet-change fields with isCancel; the constructor sets it from its last
		/// parameter.
		/// </summary>
		public bool isCancel;

		public IDOfficeCtlEvents_OnSheetBeforeRightClickEvent(string sheetName, int row, int col, bool isCancel) {
			this.sheetName = sheetName;
			this.row = row;
			this.col = col;
			this.isCancel = isCancel;
		}
	}

	public class IDOfficeCtlEvents_OnSheetBeforeDoubleClickEvent {
		public string sheetName;
		public int row;
		public int col;
		/// <summary>
		/// Same four fields and order as the right-click argument, but a distinct type with its own
		/// delegate.
		/// </summary>
		public bool isCancel;

		public IDOfficeCtlEvents_OnSheetBeforeDoubleClickEvent(string sheetName, int row, int col, bool isCancel) {
			this.sheetName = sheetName;
			this.row = row;
			this.col = col;
			this.isCancel = isCancel;
		}
	}

	public class IDOfficeCtlEvents_OnSheetSelectionChangeEvent {
		public string sheetName;
		public int row;
		public int col;

		public IDOfficeCtlEvents_OnSheetSelectionChangeEvent(string sheetName, int row, int col) {
			this.sheetName = sheetName;
			this.row = row;
			this.col = col;
		}
	}

	public class IDOfficeCtlEvents_OnSignSelectEvent {
		/// <summary>
		/// Set only from the constructor argument; nothing here checks it against signInfo.
		/// </summary>
		public bool isValidSign;
		public string signInfo;

		public IDOfficeCtlEvents_OnSignSelectEvent(bool isValidSign, string signInfo) {
			this.isValidSign = isValidSign;
			this.signInfo = signInfo;
		}
	}

	public class IDOfficeCtlEvents_AfterHandSignOrDrawEvent {
		/// <summary>
		/// An int with no range check, stored as passed.
		/// </summary>
		public int drawOrSign;
		/// <summary>
		/// Named isCanceled, unlike the isCancel fields elsewhere, so code that handles several of
		/// these types must use each name as declared.
		/// </summary>
		public bool isCanceled;

		public IDOfficeCtlEvents_AfterHandSignOrDrawEvent(int drawOrSign, bool isCanceled) {
			this.drawOrSign = drawOrSign;
			this.isCanceled = isCanceled;
		}
	}

	public class IDOfficeCtlEvents_OnCustomFileMenuCmdEvent {
		/// <summary>
		/// The file-menu and plain custom-menu arguments share the same three fields but stay
		/// separate types, so their handlers are not interchangeable.
		/// </summary>
		public int menuIndex;
		public string menuCaption;
		public int myMenuID;

		public IDOfficeCtlEvents_OnCustomFileMenuCmdEvent(int menuIndex, string menuCaption, int myMenuID) {
			this.menuIndex = menuIndex;
			this.menuCaption = menuCaption;
			this.myMenuID = myMenuID;
		}
	}

	public class IDOfficeCtlEvents_OnCustomMenuCmdEvent {
		public int menuIndex;
		public string menuCaption;
		public int myMenuID;

		public IDOfficeCtlEvents_OnCustomMenuCmdEvent(int menuIndex, string menuCaption, int myMenuID) {
			this.menuIndex = menuIndex;
			this.menuCaption = menuCaption;
			this.myMenuID = myMenuID;
		}
	}

	public class IDOfficeCtlEvents_OnWebExecuteFinishedEvent {
		/// <summary>
		/// Web-execute and web-get completion each carry only a result string, which may be null if
		/// the caller passes null.
		/// </summary>
		public string retData;

		public IDOfficeCtlEvents_OnWebExecuteFinishedEvent(string retData) {
			this.retData = retData;
		}
	}

	public class IDOfficeCtlEvents_OnWebGetFinishedEvent {
		public string retData;

		public IDOfficeCtlEvents_OnWebGetFinishedEvent(string retData) {
			this.retData = retData;
		}
	}

	public class IDOfficeCtlEvents_OnStatusChangeEvent {
		public string statusText;
		/// <summary>
		/// Kept as object, so a reader must test its type before comparing it with a number.
		/// </summary>
		public object statusCode;

		public IDOfficeCtlEvents_OnStatusChangeEvent(string statusText, object statusCode) {
			this.statusText = statusText;
			this.statusCode = statusCode;
		}
	}

	public class IDOfficeCtlEvents_OnDocumentOpenedEvent {
		public string file;
		public object document;

		public IDOfficeCtlEvents_OnDocumentOpenedEvent(string file, object document) {
			this.file = file;
			this.document = document;
		}
	}

	public class IDOfficeCtlEvents_OnFileCommandEvent {
		/// <summary>
		/// Referenced by its full name because this namespace does not import OfficeControlLIB.
		/// </summary>
		public OfficeControlLIB.calnonoFileCommandType item;
		public bool isCancel;

		public IDOfficeCtlEvents_OnFileCommandEvent(OfficeControlLIB.calnonoFileCommandType item, bool isCancel) {
			this.item = item;
			this.isCancel = isCancel;
		}
	}
}

namespace AxOfficeControlLIB {
	/// <summary>
	/// Each delegate takes exactly one argument class from above, so an instance of a structurally
	/// identical class cannot be passed in its place.
	/// </summary>
	public delegate void IDOfficeCtlEvents_AfterHandSignOrDrawEventHandler(object sender, IDOfficeCtlEvents_AfterHandSignOrDrawEvent e);
	public delegate void IDOfficeCtlEvents_AfterOpenFromURLEventHandler(object sender, IDOfficeCtlEvents_AfterOpenFromURLEvent e);
	public delegate void IDOfficeCtlEvents_AfterPublishAsPDFToURLEventHandler(object sender, IDOfficeCtlEvents_AfterPublishAsPDFToURLEvent e);
	/// <summary>
	/// Handlers combined with += run in the order they were added, and all receive the same
	/// argument instance, so a later handler sees an isCancel value set by an earlier one.
	/// </summary>
	public delegate void IDOfficeCtlEvents_BeforeAddSignEventHandler(object sender, IDOfficeCtlEvents_BeforeAddSignEvent e);
	public delegate void IDOfficeCtlEvents_BeforeDocUploadedEventHandler(object sender, IDOfficeCtlEvents_BeforeDocUploadedEvent e);
	public delegate void IDOfficeCtlEvents_BeforeOriginalMenuCommandEventHandler(object sender, IDOfficeCtlEvents_BeforeOriginalMenuCommandEvent e);
	public delegate void IDOfficeCtlEvents_OnBeforeDoSecSignEventHandler(object sender, IDOfficeCtlEvents_OnBeforeDoSecSignEvent e);
	public delegate void IDOfficeCtlEvents_OnBeforeDoSecSignFromEkeyEventHandler(object sender, IDOfficeCtlEvents_OnBeforeDoSecSignFromEkeyEvent e);
	public delegate void IDOfficeCtlEvents_OnCustomFileMenuCmdEventHandler(object sender, IDOfficeCtlEvents_OnCustomFileMenuCmdEvent e);
	public delegate void IDOfficeCtlEvents_OnCustomMenuCmd2EventHandler(object sender, IDOfficeCtlEvents_OnCustomMenuCmd2Event e);
	public delegate void IDOfficeCtlEvents_OnCustomMenuCmdEventHandler(object sender, IDOfficeCtlEvents_OnCustomMenuCmdEvent e);
	public delegate void IDOfficeCtlEvents_OnDocActivatedEventHandler(object sender, IDOfficeCtlEvents_OnDocActivatedEvent e);
	public delegate void IDOfficeCtlEvents_OnDocumentOpenedEventHandler(object sender, IDOfficeCtlEvents_OnDocumentOpenedEvent e);
	public delegate void IDOfficeCtlEvents_OnFileCommandEventHandler(object sender, IDOfficeCtlEvents_OnFileCommandEvent e);
	public delegate void IDOfficeCtlEvents_OnPPTBeforeRightClickEventHandler(object sender, IDOfficeCtlEvents_OnPPTBeforeRightClickEvent e);
	/// <summary>
	/// The doubled Event in the name matches the argument class name above, and the two must stay
	/// paired.
	/// </summary>
	public delegate void IDOfficeCtlEvents_OnPrintPrnFromURLEventEventHandler(object sender, IDOfficeCtlEvents_OnPrintPrnFromURLEventEvent e);
	public delegate void IDOfficeCtlEvents_OnSecSignSetInfoEventHandler(object sender, IDOfficeCtlEvents_OnSecSignSetInfoEvent e);
	public delegate void IDOfficeCtlEvents_OnSheetBeforeDoubleClickEventHandler(object sender, IDOfficeCtlEvents_OnSheetBeforeDoubleClickEvent e);
	public delegate void IDOfficeCtlEvents_OnSheetBeforeRightClickEventHandler(object sender, IDOfficeCtlEvents_OnSheetBeforeRightClickEvent e);
	public delegate void IDOfficeCtlEvents_OnSheetChangeEventHandler(object sender, IDOfficeCtlEvents_OnSheetChangeEvent e);
	public delegate void IDOfficeCtlEvents_OnSheetSelectionChangeEventHandler(object sender, IDOfficeCtlEvents_OnSheetSelectionChangeEvent e);
	public delegate void IDOfficeCtlEvents_OnSignSelectEventHandler(object sender, IDOfficeCtlEvents_OnSignSelectEvent e);
	public delegate void IDOfficeCtlEvents_OnStatusChangeEventHandler(object sender, IDOfficeCtlEvents_OnStatusChangeEvent e);
	public delegate void IDOfficeCtlEvents_OnWebExecuteFinishedEventHandler(object sender, IDOfficeCtlEvents_OnWebExecuteFinishedEvent e);
	public delegate void IDOfficeCtlEvents_OnWebGetFinishedEventHandler(object sender, IDOfficeCtlEvents_OnWebGetFinishedEvent e);
	public delegate void IDOfficeCtlEvents_OnWordBeforeRightClickEventHandler(object sender, IDOfficeCtlEvents_OnWordBeforeRightClickEvent e);
	/// <summary>
	/// Like the other delegates, the sender is typed as object, so a handler that needs the raising
	/// control must cast it.
	/// </summary>
	public delegate void IDOfficeCtlEvents_OnWordWPSSelChangeEventHandler(object sender, IDOfficeCtlEvents_OnWordWPSSelChangeEvent e);
}
