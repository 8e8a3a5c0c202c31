/*
 * Carries the display control's COM events into .NET. AxMDisplayEventMulticaster implements
 * IDisplayEvents and turns each callback into a call of a RaiseOn method of its AxMDisplay, with
 * that AxMDisplay as sender. The argument is either a new EventArgs or an instance of the matching
 * class, holding the callback's parameters in public fields. KeyDown, KeyPress and KeyUp receive
 * their key by reference; after the handlers run, the multicaster copies the field back, so a
 * handler can replace the key the control sees. Every other parameter goes one way only.
 */
using System;

namespace AxMatrox.ActiveMIL
{
	public delegate void IDisplayEvents_KeyDownEventHandler(object sender, IDisplayEvents_KeyDownEvent e);

	public class IDisplayEvents_KeyDownEvent
	{
		/// <summary>
		/// keyCode is the only field of this class read back after the event; shift is not.
		/// </summary>
		public short keyCode;
		public short shift;

		public IDisplayEvents_KeyDownEvent(short keyCode, short shift)
		{
			this.keyCode = keyCode;
			this.shift = shift;
		}
	}

	public delegate void IDisplayEvents_KeyPressEventHandler(object sender, IDisplayEvents_KeyPressEvent e);

	public class IDisplayEvents_KeyPressEvent
	{
		public short keyAscii;

		public IDisplayEvents_KeyPressEvent(short keyAscii)
		{
			this.keyAscii = keyAscii;
		}
	}

	public delegate void IDisplayEvents_KeyUpEventHandler(object sender, IDisplayEvents_KeyUpEvent e);

	public class IDisplayEvents_KeyUpEvent
	{
		public short keyCode;
		public short shift;

		public IDisplayEvents_KeyUpEvent(short keyCode, short shift)
		{
			this.keyCode = keyCode;
			this.shift = shift;
		}
	}

	public delegate void IDisplayEvents_MouseDownEventHandler(object sender, IDisplayEvents_MouseDownEvent e);

	/// <summary>
	/// button and shift arrive as shorts, and x and y as ints, exactly as the control reports them;
	/// no conversion to MouseButtons or Keys is done.
	/// </summary>
	public class IDisplayEvents_MouseDownEvent
	{
		public short button;
		public short shift;
		public int x;
		public int y;

		public IDisplayEvents_MouseDownEvent(short button, short shift, int x, int y)
		{
			this.button = button;
			this.shift = shift;
			this.x = x;
			this.y = y;
		}
	}

	public delegate void IDisplayEvents_MouseMoveEventHandler(object sender, IDisplayEvents_MouseMoveEvent e);

	public class IDisplayEvents_MouseMoveEvent
	{
		public short button;
		public short shift;
		public int x;
		public int y;

		public IDisplayEvents_MouseMoveEvent(short button, short shift, int x, int y)
		{
			this.button = button;
			this.shift = shift;
			this.x = x;
			this.y = y;
		}
	}

	public delegate void IDisplayEvents_MouseUpEventHandler(object sender, IDisplayEvents_MouseUpEvent e);

	public class IDisplayEvents_MouseUpEvent
	{
		public short button;
		public short shift;
		public int x;
		public int y;

		public IDisplayEvents_MouseUpEvent(short button, short shift, int x, int y)
		{
			this.button = button;
			this.shift = shift;
			this.x = x;
			this.y = y;
		}
	}

	public delegate void IDisplayEvents_PaintEventHandler(object sender, IDisplayEvents_PaintEvent e);

	public class IDisplayEvents_PaintEvent
	{
		/// <summary>
		/// The device context handle arrives as the int the control passed and is kept as that
		/// integer, not converted to IntPtr.
		/// </summary>
		public int hDC;

		public IDisplayEvents_PaintEvent(int hDC)
		{
			this.hDC = hDC;
		}
	}

	public delegate void IDisplayEvents_ZoomEventHandler(object sender, IDisplayEvents_ZoomEvent e);

	public class IDisplayEvents_ZoomEvent
	{
		/// <summary>
		/// Both zoom factors are doubles copied as given, one for each axis.
		/// </summary>
		public double zoomX;
		public double zoomY;

		public IDisplayEvents_ZoomEvent(double zoomX, double zoomY)
		{
			this.zoomX = zoomX;
			this.zoomY = zoomY;
		}
	}

	public delegate void IDisplayEvents_ScrollVerticalEventHandler(object sender, IDisplayEvents_ScrollVerticalEvent e);

	public class IDisplayEvents_ScrollVerticalEvent
	{
		/// <summary>
		/// Scroll positions are copied as given, with one class for each direction.
		/// </summary>
		public int position;

		public IDisplayEvents_ScrollVerticalEvent(int position)
		{
			this.position = position;
		}
	}

	public delegate void IDisplayEvents_ScrollHorizontalEventHandler(object sender, IDisplayEvents_ScrollHorizontalEvent e);

	public class IDisplayEvents_ScrollHorizontalEvent
	{
		public int position;

		public IDisplayEvents_ScrollHorizontalEvent(int position)
		{
			this.position = position;
		}
	}

	/// <summary>Sink of the display's IDisplayEvents; raises each event on the AxMDisplay with it as sender.</summary>
	public class AxMDisplayEventMulticaster : Matrox.ActiveMIL.IDisplayEvents
	{
		/// <summary>
		/// Fixed in the constructor; each callback dereferences it.
		/// </summary>
		private AxMDisplay parent;

		public AxMDisplayEventMulticaster(AxMDisplay parent)
		{
			this.parent = parent;
		}

		public virtual void Click()
		{
			// Click and DblClick carry no data, so handlers get a new empty EventArgs.
			EventArgs clickEvent = new EventArgs();
			parent.RaiseOnClickEvent(parent, clickEvent);
		}

		public virtual void DblClick()
		{
			EventArgs dblclickEvent = new EventArgs();
			parent.RaiseOnDblClick(parent, dblclickEvent);
		}

		public virtual void KeyDown(ref short keyCode, short shift)
		{
			// The event object starts with the current keyCode. The ref value is written only
			// after RaiseOnKeyDownEvent returns, so a handler that throws leaves keyCode
			// unchanged.
			IDisplayEvents_KeyDownEvent keydownEvent = new IDisplayEvents_KeyDownEvent(keyCode, shift);
			parent.RaiseOnKeyDownEvent(parent, keydownEvent);
			keyCode = keydownEvent.keyCode;
		}

		public virtual void KeyPress(ref short keyAscii)
		{
			IDisplayEvents_KeyPressEvent keypressEvent = new IDisplayEvents_KeyPressEvent(keyAscii);
			parent.RaiseOnKeyPressEvent(parent, keypressEvent);
			// Example: the control reports keyAscii 97 and a handler sets e.keyAscii to 65; this
			// line stores 65 into the ref parameter, and the control receives 65.
			keyAscii = keypressEvent.keyAscii;
		}

		public virtual void KeyUp(ref short keyCode, short shift)
		{
			IDisplayEvents_KeyUpEvent keyupEvent = new IDisplayEvents_KeyUpEvent(keyCode, shift);
			parent.RaiseOnKeyUpEvent(parent, keyupEvent);
			// Same write-back as KeyDown; shift is passed in by value, so a handler cannot change
			// it for the control.
			keyCode = keyupEvent.keyCode;
		}

		public virtual void MouseDown(short button, short shift, int x, int y)
		{
			IDisplayEvents_MouseDownEvent mousedownEvent = new IDisplayEvents_MouseDownEvent(button, shift, x, y);
			parent.RaiseOnMouseDownEvent(parent, mousedownEvent);
		}

		public virtual void MouseMove(short button, short shift, int x, int y)
		{
			IDisplayEvents_MouseMoveEvent mousemoveEvent = new IDisplayEvents_MouseMoveEvent(button, shift, x, y);
			parent.RaiseOnMouseMoveEvent(parent, mousemoveEvent);
		}

		public virtual void MouseUp(short button, short shift, int x, int y)
		{
			IDisplayEvents_MouseUpEvent mouseupEvent = new IDisplayEvents_MouseUpEvent(button, shift, x, y);
			parent.RaiseOnMouseUpEvent(parent, mouseupEvent);
		}

		public virtual void Paint(int hDC)
		{
			IDisplayEvents_PaintEvent paintEvent = new IDisplayEvents_PaintEvent(hDC);
			parent.RaiseOnPaintEvent(parent, paintEvent);
		}

		public virtual void Zoom(double zoomX, double zoomY)
		{
			IDisplayEvents_ZoomEvent zoomEvent = new IDisplayEvents_ZoomEvent(zoomX, zoomY);
			parent.RaiseOnZoomEvent(parent, zoomEvent);
		}

		public virtual void ScrollVertical(int position)
		{
			IDisplayEvents_ScrollVerticalEvent scrollverticalEvent = new IDisplayEvents_ScrollVerticalEvent(position);
			parent.RaiseOnScrollVertical(parent, scrollverticalEvent);
		}

		public virtual void ScrollHorizontal(int position)
		{
			IDisplayEvents_ScrollHorizontalEvent scrollhorizontalEvent = new IDisplayEvents_ScrollHorizontalEvent(position);
			parent.RaiseOnScrollHorizontal(parent, scrollhorizontalEvent);
		}

		/// <summary>
		/// The digitizer sink also has a FrameStart; this one is raised on the AxMDisplay.
		/// </summary>
		public virtual void FrameStart()
		{
			EventArgs framestartEvent = new EventArgs();
			parent.RaiseOnFrameStart(parent, framestartEvent);
		}
	}
}
