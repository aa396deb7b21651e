/*
 * Defines the event-argument classes and handler delegates through which an AxAutoVueX wrapper
 * raises the control's events in .NET form. Each argument class copies one event's values into
 * public fields, in the order of its constructor parameters, and each delegate pairs a sender with
 * one of these classes. AutoVueTests shows the path: the multicaster receives the raw values,
 * builds the matching class and raises the wrapper event with the wrapper itself as sender.
 */
namespace AxAUTOVUEXLib
{
    /// <summary>
    /// Holds the three values of a base-file hyperlink event as received: two shorts and a string,
    /// with no check on any of them, so the string may be null.
    /// </summary>
    public class _DAutoVueXEvents_BasefileHyperlinkEventEvent
    {
        public short nEventType;
        public short nArg1;
        public string szArg2;

        public _DAutoVueXEvents_BasefileHyperlinkEventEvent(short nEventType, short nArg1, string szArg2)
        {
            this.nEventType = nEventType;
            this.nArg1 = nArg1;
            this.szArg2 = szArg2;
        }
    }

    /// <summary>
    /// Even a single value is wrapped in a class, so that this event's handler keeps the same
    /// sender-plus-arguments shape as every other handler here.
    /// </summary>
    public class _DAutoVueXEvents_CrossProbeEventEvent
    {
        public short nEventType;

        public _DAutoVueXEvents_CrossProbeEventEvent(short nEventType)
        {
            this.nEventType = nEventType;
        }
    }

    /// <summary>
    /// The percent is stored exactly as received, and nothing clamps it to a range.
    /// </summary>
    public class _DAutoVueXEvents_OnFileLoadProgressEvent
    {
        public double percent;

        public _DAutoVueXEvents_OnFileLoadProgressEvent(double percent)
        {
            this.percent = percent;
        }
    }

    /// <summary>
    /// The file name is stored as given, with null or empty included.
    /// </summary>
    public class _DAutoVueXEvents_OnNewDocumentEvent
    {
        public string szFileName;

        public _DAutoVueXEvents_OnNewDocumentEvent(string szFileName)
        {
            this.szFileName = szFileName;
        }
    }

    /// <summary>
    /// Mouse positions stay as unrounded doubles. This class and the nine button classes after it
    /// share the same two fields but remain separate types, so each event has its own handler
    /// delegate.
    /// </summary>
    public class _DAutoVueXEvents_OnMouseMoveEvent
    {
        public double xPos;
        public double yPos;

        public _DAutoVueXEvents_OnMouseMoveEvent(double xPos, double yPos)
        {
            this.xPos = xPos;
            this.yPos = yPos;
        }
    }

    public class _DAutoVueXEvents_OnMMButtonDblClkEvent
    {
        public double xPos;
        public double yPos;

        public _DAutoVueXEvents_OnMMButtonDblClkEvent(double xPos, double yPos)
        {
            this.xPos = xPos;
            this.yPos = yPos;
        }
    }

    public class _DAutoVueXEvents_OnMMButtonUpEvent
    {
        public double xPos;
        public double yPos;

        public _DAutoVueXEvents_OnMMButtonUpEvent(double xPos, double yPos)
        {
            this.xPos = xPos;
            this.yPos = yPos;
        }
    }

    public class _DAutoVueXEvents_OnMMButtonDownEvent
    {
        public double xPos;
        public double yPos;

        public _DAutoVueXEvents_OnMMButtonDownEvent(double xPos, double yPos)
        {
            this.xPos = xPos;
            this.yPos = yPos;
        }
    }

    public class _DAutoVueXEvents_OnRMButtonDblClkEvent
    {
        public double xPos;
        public double yPos;

        public _DAutoVueXEvents_OnRMButtonDblClkEvent(double xPos, double yPos)
        {
            this.xPos = xPos;
            this.yPos = yPos;
        }
    }

    public class _DAutoVueXEvents_OnRMButtonUpEvent
    {
        public double xPos;
        public double yPos;

        public _DAutoVueXEvents_OnRMButtonUpEvent(double xPos, double yPos)
        {
            this.xPos = xPos;
            this.yPos = yPos;
        }
    }

    public class _DAutoVueXEvents_OnRMButtonDownEvent
    {
        public double xPos;
        public double yPos;

        public _DAutoVueXEvents_OnRMButtonDownEvent(double xPos, double yPos)
        {
            this.xPos = xPos;
            this.yPos = yPos;
        }
    }

    public class _DAutoVueXEvents_OnLMButtonDblClkEvent
    {
        public double xPos;
        public double yPos;

        public _DAutoVueXEvents_OnLMButtonDblClkEvent(double xPos, double yPos)
        {
            this.xPos = xPos;
            this.yPos = yPos;
        }
    }

    public class _DAutoVueXEvents_OnLMButtonUpEvent
    {
        public double xPos;
        public double yPos;

        public _DAutoVueXEvents_OnLMButtonUpEvent(double xPos, double yPos)
        {
            this.xPos = xPos;
            this.yPos = yPos;
        }
    }

    /// <summary>
    /// Like the other position events, the left-button down event stores x before y, matching its
    /// constructor parameters.
    /// </summary>
    public class _DAutoVueXEvents_OnLMButtonDownEvent
    {
        public double xPos;
        public double yPos;

        public _DAutoVueXEvents_OnLMButtonDownEvent(double xPos, double yPos)
        {
            this.xPos = xPos;
            this.yPos = yPos;
        }
    }

    public class _DAutoVueXEvents_BookmarkFiredEvent
    {
        public string szFileName;

        public _DAutoVueXEvents_BookmarkFiredEvent(string szFileName)
        {
            this.szFileName = szFileName;
        }
    }

    /// <summary>
    /// Flip, rotate and page changes each carry only the new short value, so a handler that needs
    /// the old value must keep it itself.
    /// </summary>
    public class _DAutoVueXEvents_FlipChangedEvent
    {
        public short nNewFlip;

        public _DAutoVueXEvents_FlipChangedEvent(short nNewFlip)
        {
            this.nNewFlip = nNewFlip;
        }
    }

    public class _DAutoVueXEvents_RotateChangedEvent
    {
        public short nNewRotate;

        public _DAutoVueXEvents_RotateChangedEvent(short nNewRotate)
        {
            this.nNewRotate = nNewRotate;
        }
    }

    public class _DAutoVueXEvents_PageChangedEvent
    {
        public short nNewPage;

        public _DAutoVueXEvents_PageChangedEvent(short nNewPage)
        {
            this.nNewPage = nNewPage;
        }
    }

    /// <summary>
    /// The four extents are kept in the order min X, min Y, max X, max Y. AutoVueTests passes 1.5,
    /// 2.5, 3.5 and 4.5 and reads them back field by field in that order. Nothing checks that each
    /// minimum is below its maximum.
    /// </summary>
    public class _DAutoVueXEvents_ExtentsChangedEvent
    {
        public double extMinX;
        public double extMinY;
        public double extMaxX;
        public double extMaxY;

        public _DAutoVueXEvents_ExtentsChangedEvent(double extMinX, double extMinY, double extMaxX, double extMaxY)
        {
            this.extMinX = extMinX;
            this.extMinY = extMinY;
            this.extMaxX = extMaxX;
            this.extMaxY = extMaxY;
        }
    }

    /// <summary>
    /// The message text is stored unchanged, with null included.
    /// </summary>
    public class _DAutoVueXEvents_HelpStringEvent
    {
        public string szMsg;

        public _DAutoVueXEvents_HelpStringEvent(string szMsg)
        {
            this.szMsg = szMsg;
        }
    }

    /// <summary>
    /// Only the new status is kept, as a raw short with no range check.
    /// </summary>
    public class _DAutoVueXEvents_StatusChangedEvent
    {
        public short nNewStatus;

        public _DAutoVueXEvents_StatusChangedEvent(short nNewStatus)
        {
            this.nNewStatus = nNewStatus;
        }
    }

    /// <summary>
    /// Unlike the other change events, this one carries both the old and the new mode, in that
    /// order, so a handler can compare them directly.
    /// </summary>
    public class _DAutoVueXEvents_ModeChangedEvent
    {
        public short nOldMode;
        public short nNewMode;

        public _DAutoVueXEvents_ModeChangedEvent(short nOldMode, short nNewMode)
        {
            this.nOldMode = nOldMode;
            this.nNewMode = nNewMode;
        }
    }

    /// <summary>
    /// Every delegate below takes the sender first, and the multicaster tests show that sender is
    /// the wrapper control itself. Each handler type matches exactly one argument class, so a
    /// handler cannot be attached to the wrong event.
    /// </summary>
    public delegate void _DAutoVueXEvents_BasefileHyperlinkEventEventHandler(object sender, _DAutoVueXEvents_BasefileHyperlinkEventEvent e);

    public delegate void _DAutoVueXEvents_CrossProbeEventEventHandler(object sender, _DAutoVueXEvents_CrossProbeEventEvent e);

    public delegate void _DAutoVueXEvents_OnFileLoadProgressEventHandler(object sender, _DAutoVueXEvents_OnFileLoadProgressEvent e);

    public delegate void _DAutoVueXEvents_OnNewDocumentEventHandler(object sender, _DAutoVueXEvents_OnNewDocumentEvent e);

    public delegate void _DAutoVueXEvents_OnMouseMoveEventHandler(object sender, _DAutoVueXEvents_OnMouseMoveEvent e);

    public delegate void _DAutoVueXEvents_OnMMButtonDblClkEventHandler(object sender, _DAutoVueXEvents_OnMMButtonDblClkEvent e);

    public delegate void _DAutoVueXEvents_OnMMButtonUpEventHandler(object sender, _DAutoVueXEvents_OnMMButtonUpEvent e);

    public delegate void _DAutoVueXEvents_OnMMButtonDownEventHandler(object sender, _DAutoVueXEvents_OnMMButtonDownEvent e);

    public delegate void _DAutoVueXEvents_OnRMButtonDblClkEventHandler(object sender, _DAutoVueXEvents_OnRMButtonDblClkEvent e);

    public delegate void _DAutoVueXEvents_OnRMButtonUpEventHandler(object sender, _DAutoVueXEvents_OnRMButtonUpEvent e);

    public delegate void _DAutoVueXEvents_OnRMButtonDownEventHandler(object sender, _DAutoVueXEvents_OnRMButtonDownEvent e);

    public delegate void _DAutoVueXEvents_OnLMButtonDblClkEventHandler(object sender, _DAutoVueXEvents_OnLMButtonDblClkEvent e);

    public delegate void _DAutoVueXEvents_OnLMButtonUpEventHandler(object sender, _DAutoVueXEvents_OnLMButtonUpEvent e);

    public delegate void _DAutoVueXEvents_OnLMButtonDownEventHandler(object sender, _DAutoVueXEvents_OnLMButtonDownEvent e);

    public delegate void _DAutoVueXEvents_BookmarkFiredEventHandler(object sender, _DAutoVueXEvents_BookmarkFiredEvent e);

    public delegate void _DAutoVueXEvents_FlipChangedEventHandler(object sender, _DAutoVueXEvents_FlipChangedEvent e);

    public delegate void _DAutoVueXEvents_RotateChangedEventHandler(object sender, _DAutoVueXEvents_RotateChangedEvent e);

    public delegate void _DAutoVueXEvents_PageChangedEventHandler(object sender, _DAutoVueXEvents_PageChangedEvent e);

    public delegate void _DAutoVueXEvents_ExtentsChangedEventHandler(object sender, _DAutoVueXEvents_ExtentsChangedEvent e);

    public delegate void _DAutoVueXEvents_HelpStringEventHandler(object sender, _DAutoVueXEvents_HelpStringEvent e);

    public delegate void _DAutoVueXEvents_StatusChangedEventHandler(object sender, _DAutoVueXEvents_StatusChangedEvent e);

    /// <summary>
    /// The wrapper's mode handler gets the old and new mode together in one argument object. The
    /// library-side ModeChanged handler in the tests takes them as two separate parameters instead.
    /// </summary>
    public delegate void _DAutoVueXEvents_ModeChangedEventHandler(object sender, _DAutoVueXEvents_ModeChangedEvent e);
}
