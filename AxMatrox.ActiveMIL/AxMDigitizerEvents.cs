/*
 * Carries the digitizer control's COM events into .NET. AxMDigitizerEventMulticaster implements
 * IDigitizerEvents; for each callback it builds an argument object and calls the matching RaiseOn
 * method of the AxMDigitizer it was built with, passing that AxMDigitizer as sender. Callbacks
 * without parameters send a new EventArgs. The five with an int parameter copy it into the public
 * field of their own argument class, each paired with a handler delegate of the same name. Nothing
 * is read back from the argument objects, so a handler that changes a field does not reach the
 * control.
 */
using System;

namespace AxMatrox.ActiveMIL
{
	/// <summary>
	/// Signature of MoveLens handlers; e.position holds the value the control passed to MoveLens,
	/// unchanged.
	/// </summary>
	public delegate void IDigitizerEvents_MoveLensEventHandler(object sender, IDigitizerEvents_MoveLensEvent e);

	public class IDigitizerEvents_MoveLensEvent
	{
		public int position;

		public IDigitizerEvents_MoveLensEvent(int position)
		{
			this.position = position;
		}
	}

	/// <summary>
	/// Handler for ProcessModifiedImage; the index is whatever integer the control reports, with no
	/// range check here.
	/// </summary>
	public delegate void IDigitizerEvents_ProcessModifiedImageEventHandler(object sender, IDigitizerEvents_ProcessModifiedImageEvent e);

	public class IDigitizerEvents_ProcessModifiedImageEvent
	{
		public int imageIndex;

		public IDigitizerEvents_ProcessModifiedImageEvent(int imageIndex)
		{
			this.imageIndex = imageIndex;
		}
	}

	public delegate void IDigitizerEvents_UserBitChangedEventHandler(object sender, IDigitizerEvents_UserBitChangedEvent e);

	public class IDigitizerEvents_UserBitChangedEvent
	{
		public int userBitIndex;

		public IDigitizerEvents_UserBitChangedEvent(int userBitIndex)
		{
			this.userBitIndex = userBitIndex;
		}
	}

	/// <summary>
	/// GrabLine and GrabLineEnd have separate argument classes even though both carry one
	/// lineNumber, so a handler written for one cannot be assigned to the other's delegate type.
	/// </summary>
	public delegate void IDigitizerEvents_GrabLineEventHandler(object sender, IDigitizerEvents_GrabLineEvent e);

	public class IDigitizerEvents_GrabLineEvent
	{
		public int lineNumber;

		public IDigitizerEvents_GrabLineEvent(int lineNumber)
		{
			this.lineNumber = lineNumber;
		}
	}

	public delegate void IDigitizerEvents_GrabLineEndEventHandler(object sender, IDigitizerEvents_GrabLineEndEvent e);

	public class IDigitizerEvents_GrabLineEndEvent
	{
		public int lineNumber;

		public IDigitizerEvents_GrabLineEndEvent(int lineNumber)
		{
			this.lineNumber = lineNumber;
		}
	}

	/// <summary>Sink of the digitizer's IDigitizerEvents; raises each event on the AxMDigitizer with it as sender.</summary>
	public class AxMDigitizerEventMulticaster : Matrox.ActiveMIL.IDigitizerEvents
	{
		/// <summary>
		/// Set once in the constructor and not changed afterwards; every callback dereferences it,
		/// so constructing with null makes each callback throw NullReferenceException.
		/// </summary>
		private AxMDigitizer parent;

		public AxMDigitizerEventMulticaster(AxMDigitizer parent)
		{
			this.parent = parent;
		}

		public virtual void GrabStart()
		{
			// A fresh EventArgs is made on each callback rather than sharing one instance;
			// handlers get no data from it.
			EventArgs grabstartEvent = new EventArgs();
			parent.RaiseOnGrabStart(parent, grabstartEvent);
		}

		public virtual void GrabEnd()
		{
			EventArgs grabendEvent = new EventArgs();
			parent.RaiseOnGrabEnd(parent, grabendEvent);
		}

		public virtual void GrabFrameStart()
		{
			EventArgs grabframestartEvent = new EventArgs();
			parent.RaiseOnGrabFrameStart(parent, grabframestartEvent);
		}

		public virtual void GrabFieldEnd()
		{
			EventArgs grabfieldendEvent = new EventArgs();
			parent.RaiseOnGrabFieldEnd(parent, grabfieldendEvent);
		}

		public virtual void GrabFrameEnd()
		{
			EventArgs grabframeendEvent = new EventArgs();
			parent.RaiseOnGrabFrameEnd(parent, grabframeendEvent);
		}

		public virtual void GrabFieldEndOdd()
		{
			EventArgs grabfieldendoddEvent = new EventArgs();
			parent.RaiseOnGrabFieldEndOdd(parent, grabfieldendoddEvent);
		}

		public virtual void GrabFieldEndEven()
		{
			EventArgs grabfieldendevenEvent = new EventArgs();
			parent.RaiseOnGrabFieldEndEven(parent, grabfieldendevenEvent);
		}

		public virtual void FrameStart()
		{
			EventArgs framestartEvent = new EventArgs();
			parent.RaiseOnFrameStart(parent, framestartEvent);
		}

		public virtual void FieldStart()
		{
			EventArgs fieldstartEvent = new EventArgs();
			parent.RaiseOnFieldStart(parent, fieldstartEvent);
		}

		public virtual void FieldStartOdd()
		{
			EventArgs fieldstartoddEvent = new EventArgs();
			parent.RaiseOnFieldStartOdd(parent, fieldstartoddEvent);
		}

		public virtual void FieldStartEven()
		{
			EventArgs fieldstartevenEvent = new EventArgs();
			parent.RaiseOnFieldStartEven(parent, fieldstartevenEvent);
		}

		public virtual void MoveLens(int position)
		{
			// position goes into the argument object; the parameter is not by reference, so there
			// is nothing to send back.
			IDigitizerEvents_MoveLensEvent movelensEvent = new IDigitizerEvents_MoveLensEvent(position);
			parent.RaiseOnMoveLens(parent, movelensEvent);
		}

		public virtual void SerialPortData()
		{
			EventArgs serialportdataEvent = new EventArgs();
			parent.RaiseOnSerialPortData(parent, serialportdataEvent);
		}

		public virtual void CameraLock()
		{
			EventArgs cameralockEvent = new EventArgs();
			parent.RaiseOnCameraLock(parent, cameralockEvent);
		}

		public virtual void CameraPresent()
		{
			EventArgs camerapresentEvent = new EventArgs();
			parent.RaiseOnCameraPresent(parent, camerapresentEvent);
		}

		public virtual void ProcessModifiedImage(int imageIndex)
		{
			IDigitizerEvents_ProcessModifiedImageEvent processmodifiedimageEvent = new IDigitizerEvents_ProcessModifiedImageEvent(imageIndex);
			parent.RaiseOnProcessModifiedImage(parent, processmodifiedimageEvent);
		}

		public virtual void UserBitChanged(int userBitIndex)
		{
			IDigitizerEvents_UserBitChangedEvent userbitchangedEvent = new IDigitizerEvents_UserBitChangedEvent(userBitIndex);
			parent.RaiseOnUserBitChanged(parent, userbitchangedEvent);
		}

		public virtual void GrabLine(int lineNumber)
		{
			// lineNumber is passed through without adjustment, so handlers see the control's own
			// numbering.
			IDigitizerEvents_GrabLineEvent grablineEvent = new IDigitizerEvents_GrabLineEvent(lineNumber);
			parent.RaiseOnGrabLine(parent, grablineEvent);
		}

		public virtual void GrabLineEnd(int lineNumber)
		{
			IDigitizerEvents_GrabLineEndEvent grablineendEvent = new IDigitizerEvents_GrabLineEndEvent(lineNumber);
			parent.RaiseOnGrabLineEnd(parent, grablineendEvent);
		}
	}
}
