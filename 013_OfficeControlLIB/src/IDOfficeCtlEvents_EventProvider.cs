using System;
using System.Runtime.InteropServices;
using Microsoft.Win32;
using System.Collections;
namespace OfficeControlLIB
{
	/// <summary>
	/// IDOfficeCtlEvents_EventProvider is a class extending IDOfficeCtlEvents_Event 
	/// (the Event interface) and providing event support 
	/// </summary>

	[ComVisible(false)]
	internal sealed partial class IDOfficeCtlEvents_EventProvider : IDOfficeCtlEvents_Event,IDisposable
	{
		//Connection point for Sinks
		private UCOMIConnectionPointContainer m_ConnectionPointContainer; 

		//List to save each sink and cookie for the event
		private ArrayList m_aEventSinkHelpers;

		//Connection point for IDOfficeCtlEvents
		private UCOMIConnectionPoint m_ConnectionPoint;

		//setup our connectionpoint container and Get our connectionpoint for the event.
		private void Init()
		{
			// Init runs lazily from the first add, and again from the first add after the last
			// sink is removed.
			UCOMIConnectionPoint connectionPoint = null;
			// The id of the outgoing event interface whose connection point is looked up. It must
			// stay paired with the sink type passed to Advise.
			Guid guid = typeof(IDOfficeCtlEvents).GUID;
			// A failing lookup surfaces as an exception. In that case m_ConnectionPoint stays
			// null, and the sink list is not created either, because creating it comes after this
			// call.
			m_ConnectionPointContainer.FindConnectionPoint(ref guid,out connectionPoint);
			m_ConnectionPoint = connectionPoint;

			//inialize our sink list
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		//method for adding a delegate
		public void add_OnSecSignSetInfo (IDOfficeCtlEvents_OnSecSignSetInfoEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_OnSecSignSetInfoDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_OnSecSignSetInfo(IDOfficeCtlEvents_OnSecSignSetInfoEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// The count read above is not refreshed after RemoveAt. That holds because the
					// loop exits immediately after any removal. An empty list skips the scan
					// entirely.
					while(i < intSinkCount)
					{
						// Only the first matching sink is removed, so a handler added twice needs
						// two removals. If nothing matches, the list and the connection are left
						// unchanged.
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// Each add method sets exactly one delegate field on a fresh sink, so
						// sinks created for other events have this field null and are skipped.
						// Delegate Equals compares target and method, so an equivalent new
						// delegate instance also matches.
						if((null!=oSinkHelper.m_OnSecSignSetInfoDelegate) && oSinkHelper.m_OnSecSignSetInfoDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// The cookie returned by Advise identifies this one connection. The
							// sink has already left the list at this point, so an exception from
							// Unadvise does not put it back.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// This point is reached only when the list held a single sink before
							// removal. The connection point is released and both fields cleared,
							// so the next add calls Init again.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_OnPPTSlideShowNextSlide (IDOfficeCtlEvents_OnPPTSlideShowNextSlideEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_OnPPTSlideShowNextSlideDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_OnPPTSlideShowNextSlide(IDOfficeCtlEvents_OnPPTSlideShowNextSlideEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// The count captured above stays correct only because the scan stops right
					// after a removal.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// Sinks added for other events have this delegate field null and are
						// passed over. The first equal delegate wins; any duplicates stay
						// subscribed.
						if((null!=oSinkHelper.m_OnPPTSlideShowNextSlideDelegate) && oSinkHelper.m_OnPPTSlideShowNextSlideDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// This stops callbacks to this sink only. Other sinks keep their own
							// cookies and connections.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// When this was the only sink, the connection point is released and
							// the list dropped. A later add rebuilds both through Init.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_OnPPTSlideShowEnd (IDOfficeCtlEvents_OnPPTSlideShowEndEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_OnPPTSlideShowEndDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_OnPPTSlideShowEnd(IDOfficeCtlEvents_OnPPTSlideShowEndEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// The scan runs in add order over the count read before any removal.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// A null field means the sink belongs to another event. Equals matches on
						// target and method, so a freshly built equal delegate also unsubscribes.
						if((null!=oSinkHelper.m_OnPPTSlideShowEndDelegate) && oSinkHelper.m_OnPPTSlideShowEndDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// The cookie from Advise identifies exactly this connection.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// Teardown happens only when the list held one sink. Otherwise the
							// loop breaks earlier and the connection point stays live for the
							// remaining sinks.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_OnPPTSlideShowBegin (IDOfficeCtlEvents_OnPPTSlideShowBeginEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_OnPPTSlideShowBeginDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_OnPPTSlideShowBegin(IDOfficeCtlEvents_OnPPTSlideShowBeginEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// A missing handler falls through the loop with no change and no error.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// Only a sink created by add_OnPPTSlideShowBegin has this field set, and
						// only the first match is removed.
						if((null!=oSinkHelper.m_OnPPTSlideShowBeginDelegate) && oSinkHelper.m_OnPPTSlideShowBeginDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// The sink is already out of the list, so a failure here does not
							// restore it.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// Releasing the connection point and nulling the list forces Init on
							// the next add.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_AfterPublishAsPDFToURL (IDOfficeCtlEvents_AfterPublishAsPDFToURLEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_AfterPublishAsPDFToURLDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_AfterPublishAsPDFToURL(IDOfficeCtlEvents_AfterPublishAsPDFToURLEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// The loop bound is the count before removal. This is valid because a match
					// always leaves the loop.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// Sinks for other events carry a null here and are skipped. A handler
						// added twice keeps one subscription after a single removal.
						if((null!=oSinkHelper.m_AfterPublishAsPDFToURLDelegate) && oSinkHelper.m_AfterPublishAsPDFToURLDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// This detaches the one connection made by the matching add.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// This is reached only when the removed sink was the last one. The
							// shared connection point goes with it.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_OnBeforeDoSecSignFromEkey (IDOfficeCtlEvents_OnBeforeDoSecSignFromEkeyEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_OnBeforeDoSecSignFromEkeyDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_OnBeforeDoSecSignFromEkey(IDOfficeCtlEvents_OnBeforeDoSecSignFromEkeyEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// Sinks are searched from the oldest added.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// Equals compares target and method, so the caller need not pass the same
						// delegate instance it added.
						if((null!=oSinkHelper.m_OnBeforeDoSecSignFromEkeyDelegate) && oSinkHelper.m_OnBeforeDoSecSignFromEkeyDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// The cookie stored on the sink at add time is what the connection
							// point needs to detach it.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// When no sinks remain, the connection point is released so the next
							// add looks it up afresh.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_OnBeforeDoSecSign (IDOfficeCtlEvents_OnBeforeDoSecSignEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_OnBeforeDoSecSignDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_OnBeforeDoSecSign(IDOfficeCtlEvents_OnBeforeDoSecSignEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// With no sinks the loop is skipped and nothing happens.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// Only sinks added through add_OnBeforeDoSecSign carry this delegate. Only
						// the first equal one is removed.
						if((null!=oSinkHelper.m_OnBeforeDoSecSignDelegate) && oSinkHelper.m_OnBeforeDoSecSignDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// Removal from the list precedes Unadvise, so the sink is not found
							// again even if this call throws.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// The teardown runs only for the last sink. The list is set to null
							// here and recreated by Init.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_BeforeDocUploaded (IDOfficeCtlEvents_BeforeDocUploadedEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_BeforeDocUploadedDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_BeforeDocUploaded(IDOfficeCtlEvents_BeforeDocUploadedEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// The stale count is tolerated because the loop exits on the first match.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// Each subscription is its own sink and connection. Here only the
						// BeforeDocUploaded sink equal to the argument is chosen.
						if((null!=oSinkHelper.m_BeforeDocUploadedDelegate) && oSinkHelper.m_BeforeDocUploadedDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// This detaches by the cookie returned from Advise.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// With the last sink gone, the connection point is released and
							// rebuilt on the next add.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_OnPPTBeforeRightClick (IDOfficeCtlEvents_OnPPTBeforeRightClickEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_OnPPTBeforeRightClickDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_OnPPTBeforeRightClick(IDOfficeCtlEvents_OnPPTBeforeRightClickEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// Unmatched handlers are ignored without error.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// A null field marks a sink for a different event. Duplicate adds need
						// matching duplicate removes.
						if((null!=oSinkHelper.m_OnPPTBeforeRightClickDelegate) && oSinkHelper.m_OnPPTBeforeRightClickDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// This stops delivery to this sink alone.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// When the list had one sink, the connection point is released and the
							// list cleared, so Init runs on the next add.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_OnWordBeforeRightClick (IDOfficeCtlEvents_OnWordBeforeRightClickEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_OnWordBeforeRightClickDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_OnWordBeforeRightClick(IDOfficeCtlEvents_OnWordBeforeRightClickEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// The loop uses the count read before removal and breaks right after it.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// Only sinks from add_OnWordBeforeRightClick have this field set. Delegate
						// equality is by target and method.
						if((null!=oSinkHelper.m_OnWordBeforeRightClickDelegate) && oSinkHelper.m_OnWordBeforeRightClickDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// The cookie identifies the connection made for this sink.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// This is reached only for the last remaining sink.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_OnPrintPrnFromURLEvent (IDOfficeCtlEvents_OnPrintPrnFromURLEventEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_OnPrintPrnFromURLEventDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_OnPrintPrnFromURLEvent(IDOfficeCtlEvents_OnPrintPrnFromURLEventEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// An empty list or a delegate never added leaves all state unchanged.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// The first equal delegate is removed; later duplicates stay advised.
						if((null!=oSinkHelper.m_OnPrintPrnFromURLEventDelegate) && oSinkHelper.m_OnPrintPrnFromURLEventDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// Unadvise follows RemoveAt, so the list no longer holds this sink
							// whatever Unadvise does.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// Clearing both fields here makes the next add call Init again.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_OnDocActivated (IDOfficeCtlEvents_OnDocActivatedEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_OnDocActivatedDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_OnDocActivated(IDOfficeCtlEvents_OnDocActivatedEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// The sink list is searched in add order.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// Sinks for other events have a null delegate here. An equal but distinct
						// delegate instance also matches.
						if((null!=oSinkHelper.m_OnDocActivatedDelegate) && oSinkHelper.m_OnDocActivatedDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// This detaches only the connection whose cookie was saved at add
							// time.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// The connection point is released only when this was the single
							// remaining sink.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_BeforeAddSign (IDOfficeCtlEvents_BeforeAddSignEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_BeforeAddSignDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_BeforeAddSign(IDOfficeCtlEvents_BeforeAddSignEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// The count stays valid since any match ends the loop.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// Only the first BeforeAddSign sink with an equal delegate is removed.
						if((null!=oSinkHelper.m_BeforeAddSignDelegate) && oSinkHelper.m_BeforeAddSignDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// Other sinks keep receiving events through their own connections.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// With no sinks left, the next add must run Init, which this arranges.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_BeforeOriginalMenuCommand (IDOfficeCtlEvents_BeforeOriginalMenuCommandEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_BeforeOriginalMenuCommandDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_BeforeOriginalMenuCommand(IDOfficeCtlEvents_BeforeOriginalMenuCommandEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// No match means no change.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// The null check skips sinks that carry a different event's delegate.
						if((null!=oSinkHelper.m_BeforeOriginalMenuCommandDelegate) && oSinkHelper.m_BeforeOriginalMenuCommandDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// The cookie from Advise identifies this connection.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// This is the last-sink teardown; the list becomes null until Init
							// runs again.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_AfterOpenFromURL (IDOfficeCtlEvents_AfterOpenFromURLEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_AfterOpenFromURLDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_AfterOpenFromURL(IDOfficeCtlEvents_AfterOpenFromURLEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// The scan stops at the first match, which keeps the captured count usable.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// A handler added twice is removed one sink per call.
						if((null!=oSinkHelper.m_AfterOpenFromURLDelegate) && oSinkHelper.m_AfterOpenFromURLDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// This stops callbacks to this sink only.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// The connection point is released because no sinks remain.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_OnCustomMenuCmd2 (IDOfficeCtlEvents_OnCustomMenuCmd2EventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_OnCustomMenuCmd2Delegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_OnCustomMenuCmd2(IDOfficeCtlEvents_OnCustomMenuCmd2EventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// Calling remove for a handler never added is a no-op.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// Only sinks created by add_OnCustomMenuCmd2 have this field set. Equality
						// is by target and method.
						if((null!=oSinkHelper.m_OnCustomMenuCmd2Delegate) && oSinkHelper.m_OnCustomMenuCmd2Delegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// The sink has already left the list before Unadvise runs.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// The next add rebuilds the connection point and list through Init.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_OnSheetChange (IDOfficeCtlEvents_OnSheetChangeEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_OnSheetChangeDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_OnSheetChange(IDOfficeCtlEvents_OnSheetChangeEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// The loop bound is the count before removal, used only until the first match.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// Sinks for other events have null here and are passed over.
						if((null!=oSinkHelper.m_OnSheetChangeDelegate) && oSinkHelper.m_OnSheetChangeDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// This detaches by the cookie saved when the sink was advised.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// Teardown happens only when the removed sink was the only one.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_OnWordWPSSelChange (IDOfficeCtlEvents_OnWordWPSSelChangeEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_OnWordWPSSelChangeDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_OnWordWPSSelChange(IDOfficeCtlEvents_OnWordWPSSelChangeEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// Sinks are searched oldest first.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// The first equal delegate is removed; duplicates remain subscribed.
						if((null!=oSinkHelper.m_OnWordWPSSelChangeDelegate) && oSinkHelper.m_OnWordWPSSelChangeDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// Delivery stops for this one sink.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// With the last sink gone, both fields are cleared for a fresh Init.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_OnSheetBeforeRightClick (IDOfficeCtlEvents_OnSheetBeforeRightClickEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_OnSheetBeforeRightClickDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_OnSheetBeforeRightClick(IDOfficeCtlEvents_OnSheetBeforeRightClickEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// An empty list skips the scan with no effect.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// A null field marks a sink added for another event.
						if((null!=oSinkHelper.m_OnSheetBeforeRightClickDelegate) && oSinkHelper.m_OnSheetBeforeRightClickDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// The cookie from Advise identifies this connection.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// The connection point is released only after the final sink is
							// removed.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_OnSheetBeforeDoubleClick (IDOfficeCtlEvents_OnSheetBeforeDoubleClickEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_OnSheetBeforeDoubleClickDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_OnSheetBeforeDoubleClick(IDOfficeCtlEvents_OnSheetBeforeDoubleClickEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// The captured count suffices because the loop breaks on removal.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// Only one sink is removed per call, even when the handler was added more
						// than once.
						if((null!=oSinkHelper.m_OnSheetBeforeDoubleClickDelegate) && oSinkHelper.m_OnSheetBeforeDoubleClickDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// The sink is already out of the list at this point.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// Init runs again on the next add after this teardown.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_OnSheetSelectionChange (IDOfficeCtlEvents_OnSheetSelectionChangeEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_OnSheetSelectionChangeDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_OnSheetSelectionChange(IDOfficeCtlEvents_OnSheetSelectionChangeEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// No match leaves the list and the connection as they were.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// Only add_OnSheetSelectionChange sets this field. Equal delegates match
						// regardless of instance.
						if((null!=oSinkHelper.m_OnSheetSelectionChangeDelegate) && oSinkHelper.m_OnSheetSelectionChangeDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// This stops callbacks to this sink only.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// This is reached only when the list held a single sink.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_OnSignSelect (IDOfficeCtlEvents_OnSignSelectEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_OnSignSelectDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_OnSignSelect(IDOfficeCtlEvents_OnSignSelectEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// Sinks are scanned in the order they were added.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// Sinks for other events carry null here and are skipped.
						if((null!=oSinkHelper.m_OnSignSelectDelegate) && oSinkHelper.m_OnSignSelectDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// This detaches by the cookie stored at add time.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// The connection point is released and the list cleared, so Init runs
							// on the next add.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_AfterCheckSign (IDOfficeCtlEvents_AfterCheckSignEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_AfterCheckSignDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_AfterCheckSign(IDOfficeCtlEvents_AfterCheckSignEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// The count is not updated after RemoveAt, which holds because the loop exits
					// at once.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// The first equal AfterCheckSign delegate is removed; duplicates stay.
						if((null!=oSinkHelper.m_AfterCheckSignDelegate) && oSinkHelper.m_AfterCheckSignDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// Other sinks keep their own connections.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// This happens only when this was the last sink.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_AfterHandSignOrDraw (IDOfficeCtlEvents_AfterHandSignOrDrawEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_AfterHandSignOrDrawDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_AfterHandSignOrDraw(IDOfficeCtlEvents_AfterHandSignOrDrawEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// A handler never added falls through without effect.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// A null field marks a sink for a different event.
						if((null!=oSinkHelper.m_AfterHandSignOrDrawDelegate) && oSinkHelper.m_AfterHandSignOrDrawDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// The cookie identifies the connection made for this sink.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// The next add rebuilds state through Init.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_OnCustomFileMenuCmd (IDOfficeCtlEvents_OnCustomFileMenuCmdEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_OnCustomFileMenuCmdDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_OnCustomFileMenuCmd(IDOfficeCtlEvents_OnCustomFileMenuCmdEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// The loop ends at the first match, so the captured count stays usable.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// Equality compares target and method, so an equivalent delegate
						// unsubscribes too.
						if((null!=oSinkHelper.m_OnCustomFileMenuCmdDelegate) && oSinkHelper.m_OnCustomFileMenuCmdDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// This removes the connection for this sink alone.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// The connection point is released once no sinks remain.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_OnCustomMenuCmd (IDOfficeCtlEvents_OnCustomMenuCmdEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_OnCustomMenuCmdDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_OnCustomMenuCmd(IDOfficeCtlEvents_OnCustomMenuCmdEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// An empty list means nothing to do.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// Only sinks from add_OnCustomMenuCmd carry this delegate. One is removed
						// per call.
						if((null!=oSinkHelper.m_OnCustomMenuCmdDelegate) && oSinkHelper.m_OnCustomMenuCmdDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// The sink is already out of the list before this call.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// Clearing both fields makes the next add run Init.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_OnWebExecuteFinished (IDOfficeCtlEvents_OnWebExecuteFinishedEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_OnWebExecuteFinishedDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_OnWebExecuteFinished(IDOfficeCtlEvents_OnWebExecuteFinishedEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// The scan goes in add order and stops at the first match.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// A null field marks a sink for another event and is skipped.
						if((null!=oSinkHelper.m_OnWebExecuteFinishedDelegate) && oSinkHelper.m_OnWebExecuteFinishedDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// This detaches by the cookie from Advise.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// This is reached only for the single remaining sink.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_OnWebGetFinished (IDOfficeCtlEvents_OnWebGetFinishedEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_OnWebGetFinishedDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_OnWebGetFinished(IDOfficeCtlEvents_OnWebGetFinishedEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// No match leaves all state unchanged.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// Duplicates added earlier stay subscribed after one removal.
						if((null!=oSinkHelper.m_OnWebGetFinishedDelegate) && oSinkHelper.m_OnWebGetFinishedDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// Delivery stops to this sink only.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// The connection point is released and rebuilt on the next add.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_OnStatusChange (IDOfficeCtlEvents_OnStatusChangeEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_OnStatusChangeDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_OnStatusChange(IDOfficeCtlEvents_OnStatusChangeEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// The stale count is harmless since a match ends the loop.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// Only sinks added for OnStatusChange have this field set.
						if((null!=oSinkHelper.m_OnStatusChangeDelegate) && oSinkHelper.m_OnStatusChangeDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// The cookie saved at add time identifies the connection.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// This is the last-sink teardown.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_AfterPreviewClosed (IDOfficeCtlEvents_AfterPreviewClosedEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_AfterPreviewClosedDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_AfterPreviewClosed(IDOfficeCtlEvents_AfterPreviewClosedEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// A handler never added is ignored.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// Equal delegates match by target and method, not by instance.
						if((null!=oSinkHelper.m_AfterPreviewClosedDelegate) && oSinkHelper.m_AfterPreviewClosedDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// This stops callbacks to this one sink.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// Init runs again on the next add.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_OnDocumentClosed (IDOfficeCtlEvents_OnDocumentClosedEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_OnDocumentClosedDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_OnDocumentClosed(IDOfficeCtlEvents_OnDocumentClosedEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// Sinks are searched oldest first.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// A null field marks a sink for a different event.
						if((null!=oSinkHelper.m_OnDocumentClosedDelegate) && oSinkHelper.m_OnDocumentClosedDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// This detaches by the cookie returned from Advise.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// This is reached only when this was the only sink.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_OnDocumentOpened (IDOfficeCtlEvents_OnDocumentOpenedEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_OnDocumentOpenedDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_OnDocumentOpened(IDOfficeCtlEvents_OnDocumentOpenedEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// An empty list skips the scan.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// Only the first equal OnDocumentOpened delegate is removed.
						if((null!=oSinkHelper.m_OnDocumentOpenedDelegate) && oSinkHelper.m_OnDocumentOpenedDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// The sink is already out of the list here.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// The connection point is released; the next add calls Init.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//method for adding a delegate
		public void add_OnFileCommand (IDOfficeCtlEvents_OnFileCommandEventHandler fireEventDelegate)
		{
			//Serialize adding event sinks
			lock(this)
			{
				//see if our connectionpoint variable has been set yet
				if(null == m_ConnectionPoint)
					//if not set, then call init
					Init();
                
				//setup our sink
				IDOfficeCtlEvents_SinkHelper oSink = new IDOfficeCtlEvents_SinkHelper();

				//now call interface to actually add the sink, keeping its cookie on the sink
				m_ConnectionPoint.Advise(oSink,out oSink.m_dwCookie);

				//set our delegate for the sink
				oSink.m_OnFileCommandDelegate = fireEventDelegate;

				//save the sink to our list of sink
				m_aEventSinkHelpers.Add(oSink);
		
			}

		}

		//Method for removing a delegate
		public void remove_OnFileCommand(IDOfficeCtlEvents_OnFileCommandEventHandler fireEventDelegate)
		{
			//Serialize removing event sinks
			lock(this)
			{
				if(null == m_aEventSinkHelpers)
					return;
				//see how many sinks we have
				int intSinkCount = m_aEventSinkHelpers.Count;

				//setup our counter for figuring which sink we are at
				int i = 0;

				//start looking through our sink list for one with a matching delegate
				if(0 < intSinkCount)
				{
					// The count read before removal stays usable because the loop breaks on a
					// match.
					while(i < intSinkCount)
					{
						IDOfficeCtlEvents_SinkHelper oSinkHelper = (IDOfficeCtlEvents_SinkHelper) m_aEventSinkHelpers[i];
						// Sinks for other events have null here; duplicates need one removal each.
						if((null!=oSinkHelper.m_OnFileCommandDelegate) && oSinkHelper.m_OnFileCommandDelegate.Equals(fireEventDelegate))
						{
							//We have found our match so now remove it
							m_aEventSinkHelpers.RemoveAt(i);
							// This detaches only this sink's connection.
							m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
							//see if this was the last event
							if(1 < intSinkCount)
								break;
							//done with it 
							Marshal.ReleaseComObject(m_ConnectionPoint);
							//null it out
							m_ConnectionPoint=null;
							//set our list to null
							m_aEventSinkHelpers = null;
							// This runs only once the last sink is gone, forcing Init on the next
							// add.
							break;
						}
						else
						{
							// Our sink did not match so increment count
							i++;
						}
					}
				}
            
			}
		}

		//Called to initialize this instance, saving the connection point container of the event source
		public IDOfficeCtlEvents_EventProvider(Object connectionPointContainer)
		{
			// The cast throws at construction if the source does not expose a connection point
			// container. No connection is made until the first handler is added.
			m_ConnectionPointContainer = (UCOMIConnectionPointContainer)connectionPointContainer;
		}

		/// <summary>
		/// Dispose unadvises every sink still listed and releases the connection point, as the
		/// last remove does, then suppresses finalization.
		/// </summary>
		public void Dispose()
		{
			lock(this)
			{
				if(null != m_ConnectionPoint)
				{
					foreach(IDOfficeCtlEvents_SinkHelper oSinkHelper in m_aEventSinkHelpers)
						m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
					Marshal.ReleaseComObject(m_ConnectionPoint);
					m_ConnectionPoint=null;
					m_aEventSinkHelpers = null;
				}
			}
			GC.SuppressFinalize(this);
		}

	}
}
