/*
 * Hosts a COM registration control inside a Windows Forms AxHost so .NET code can use it as a
 * control. The constructor hands the class id to AxHost; AxHost then calls AttachInterfaces, which
 * casts GetOcx() to IRegistrationControl and stores it in ocx, and CreateSink, which connects an
 * event multicaster to the control's IRegistrationEvents connection point. Every property and
 * method checks that ocx is non-null, throws InvalidActiveXStateException if it is not, and
 * otherwise forwards the call unchanged. Events go the other way: the COM control calls the
 * multicaster's ResultsModified, which calls RaiseOnResultsModified on the wrapper, and that
 * invokes the subscribers of ResultsModified. Visibility and mnemonic handling are passed to a
 * shared AxHostSupport helper.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using AxHost=System.Windows.Forms.AxHost;
using Microsoft.Win32;

namespace AxMatrox.ActiveMIL.Registration
{
 /// <summary>
 /// The class id in this attribute must match the string passed to the base constructor, because
 /// both identify the same COM class that AxHost creates.
 /// </summary>
 [AxHost.ClsidAttribute("{5fc4313f-560e-11da-9bc5-00123f70602d}")]
 [System.ComponentModel.DesignTimeVisible(true)]
 public class AxMRegistration : AxHost
	{
		/// <summary>
		/// Stays null until AttachInterfaces succeeds; if the cast there fails it stays null, and
		/// every member then throws instead of calling the control.
		/// </summary>
		private Matrox.ActiveMIL.Registration.IRegistrationControl ocx = null;
		/// <summary>
		/// Created in CreateSink with this wrapper as its parent, and held here for as long as the
		/// connection exists.
		/// </summary>
		private AxMRegistrationEventMulticaster eventMulticaster = null;
		/// <summary>
		/// Set in CreateSink, and DetachSink disconnects through it; if CreateSink never set it,
		/// the exception from Disconnect is caught in DetachSink's catch.
		/// </summary>
		private AxHost.ConnectionPointCookie cookie;

		/// <summary>
		/// Registering AboutBox as the about-box delegate means AxHost's about-box action goes
		/// through the same null check and then to the COM control.
		/// </summary>
		public AxMRegistration() : base("5fc4313f-560e-11da-9bc5-00123f70602d") { SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox)); }

		#region Properties

		/// <summary>
		/// The DispId values tie each property to the control's dispatch member. Hidden
		/// serialization keeps the designer from writing these values into generated code, and
		/// Browsable(false) also removes this read-only one from the property grid.
		/// </summary>
		[Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),DispId(1),]
		public virtual int MilID
		{
			get
			{
				// Each accessor raises this exception, naming the member and whether it was a get,
				// set or method call, while no control is attached.
				if (ocx == null) throw new AxHost.InvalidActiveXStateException("MilID", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.MilID;
			}
		}

		/// <summary>
		/// Bindable(true) lets this flag take part in data binding, and because it is not marked
		/// Browsable(false) it still shows in the property grid.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),DispId(3),Bindable(true),]
		public virtual bool AutomaticAllocation
		{
			get
			{
				if (ocx == null) throw new AxHost.InvalidActiveXStateException("AutomaticAllocation", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.AutomaticAllocation;
			}
			set
			{
				if (ocx == null) throw new AxHost.InvalidActiveXStateException("AutomaticAllocation", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.AutomaticAllocation = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),DispId(4),Bindable(true),]
		public virtual bool PropertyValidation
		{
			get
			{
				if (ocx == null) throw new AxHost.InvalidActiveXStateException("PropertyValidation", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.PropertyValidation;
			}
			set
			{
				if (ocx == null) throw new AxHost.InvalidActiveXStateException("PropertyValidation", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.PropertyValidation = value;
			}
		}

		/// <summary>
		/// Read-only, and it reports the control's own state, which Allocate and Free below change.
		/// </summary>
		[Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),DispId(5),]
		public virtual bool IsAllocated
		{
			get
			{
				if (ocx == null) throw new AxHost.InvalidActiveXStateException("IsAllocated", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.IsAllocated;
			}
		}

		/// <summary>
		/// Typed object because the control exposes it that way; the value passes through in both
		/// directions without any conversion.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),DispId(6),Browsable(false),]
		public virtual object OwnerSystem
		{
			get
			{
				if (ocx == null) throw new AxHost.InvalidActiveXStateException("OwnerSystem", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.OwnerSystem;
			}
			set
			{
				if (ocx == null) throw new AxHost.InvalidActiveXStateException("OwnerSystem", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.OwnerSystem = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),DispId(7),Bindable(true),]
		public virtual string OwnerSystemName
		{
			get
			{
				if (ocx == null) throw new AxHost.InvalidActiveXStateException("OwnerSystemName", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.OwnerSystemName;
			}
			set
			{
				if (ocx == null) throw new AxHost.InvalidActiveXStateException("OwnerSystemName", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.OwnerSystemName = value;
			}
		}

		/// <summary>
		/// Read-only handle on the control's results object; ResultsModified below is how callers
		/// learn that this object has changed.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),DispId(8),Browsable(false),]
		public virtual Matrox.ActiveMIL.Registration.RegistrationResults Results
		{
			get
			{
				if (ocx == null) throw new AxHost.InvalidActiveXStateException("Results", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.Results;
			}
		}

		/// <summary>
		/// ScriptText is a string that can be both read and written, while Script below can only be
		/// read as an object.
		/// </summary>
		[Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),DispId(14),]
		public virtual string ScriptText
		{
			get
			{
				if (ocx == null) throw new AxHost.InvalidActiveXStateException("ScriptText", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.ScriptText;
			}
			set
			{
				if (ocx == null) throw new AxHost.InvalidActiveXStateException("ScriptText", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.ScriptText = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),DispId(15),Browsable(false),]
		public virtual object Script
		{
			get
			{
				if (ocx == null) throw new AxHost.InvalidActiveXStateException("Script", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.Script;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),DispId(18),Bindable(true),]
		public virtual Matrox.ActiveMIL.Registration.RegAccuracyConstants Accuracy
		{
			get
			{
				if (ocx == null) throw new AxHost.InvalidActiveXStateException("Accuracy", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.Accuracy;
			}
			set
			{
				if (ocx == null) throw new AxHost.InvalidActiveXStateException("Accuracy", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.Accuracy = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),DispId(19),Bindable(true),]
		public virtual double LocationDelta
		{
			get
			{
				if (ocx == null) throw new AxHost.InvalidActiveXStateException("LocationDelta", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.LocationDelta;
			}
			set
			{
				if (ocx == null) throw new AxHost.InvalidActiveXStateException("LocationDelta", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.LocationDelta = value;
			}
		}

		[Bindable(true),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),DispId(20),]
		public virtual double MinimumOverlap
		{
			get
			{
				if (ocx == null) throw new AxHost.InvalidActiveXStateException("MinimumOverlap", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.MinimumOverlap;
			}
			set
			{
				if (ocx == null) throw new AxHost.InvalidActiveXStateException("MinimumOverlap", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.MinimumOverlap = value;
			}
		}

		/// <summary>
		/// Hidden from the property grid but still marked bindable; only a getter exists.
		/// </summary>
		[Browsable(false),Bindable(true),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),DispId(21),]
		public virtual Matrox.ActiveMIL.Registration.RegistrationElements RegistrationElements
		{
			get
			{
				if (ocx == null) throw new AxHost.InvalidActiveXStateException("RegistrationElements", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.RegistrationElements;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),DispId(22),Bindable(true),]
		public virtual Matrox.ActiveMIL.Registration.RegRegistrationTypeConstants RegistrationType
		{
			get
			{
				if (ocx == null) throw new AxHost.InvalidActiveXStateException("RegistrationType", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.RegistrationType;
			}
			set
			{
				if (ocx == null) throw new AxHost.InvalidActiveXStateException("RegistrationType", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.RegistrationType = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),DispId(24),Bindable(true),]
		public virtual Matrox.ActiveMIL.Registration.RegTransformationTypeConstants TransformationType
		{
			get
			{
				if (ocx == null) throw new AxHost.InvalidActiveXStateException("TransformationType", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.TransformationType;
			}
			set
			{
				if (ocx == null) throw new AxHost.InvalidActiveXStateException("TransformationType", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.TransformationType = value;
			}
		}


		#endregion


		#region Events

		/// <summary>
		/// Backing delegate for ResultsModified, invoked only through RaiseOnResultsModified.
		/// </summary>
		private System.EventHandler onResultsModified;
		public event System.EventHandler ResultsModified
		{
			// Synchronized locks on the instance, so handlers added or removed from several
			// threads at once are not lost.
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			add { onResultsModified += value; }
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			remove { onResultsModified -= value; }
		}
		#endregion Events


		#region Methods

		public virtual void AboutBox()
		{
		 if (ocx == null) throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
		 ocx.AboutBox();
		}
		/// <summary>
		/// The arrays and images are passed as plain objects, and the COM layer marshals them; no
		/// checking happens here.
		/// </summary>
		public virtual void ComposeMosaic(object sourceImagesArray, object destinationImage)
		{
		 if (ocx == null) throw new AxHost.InvalidActiveXStateException("ComposeMosaic", AxHost.ActiveXInvokeKind.MethodInvoke);
		 ocx.ComposeMosaic(sourceImagesArray, destinationImage);
		}
		/// <summary>
		/// The result arrays are ref so the control can write its output back into the caller's
		/// variables.
		/// </summary>
		public virtual void ConvertCoordinateList(int sourceCoordinateSystem, int destinationCoordinateSystem, object sourceArrayX, object sourceArrayY, ref object resultArrayX, ref object resultArrayY)
		{
		 if (ocx == null) throw new AxHost.InvalidActiveXStateException("ConvertCoordinateList", AxHost.ActiveXInvokeKind.MethodInvoke);
		 ocx.ConvertCoordinateList(sourceCoordinateSystem, destinationCoordinateSystem, sourceArrayX, sourceArrayY, ref resultArrayX, ref resultArrayY);
		}
		/// <summary>
		/// Single-point version of ConvertCoordinateList; the converted values come back through
		/// resultX and resultY.
		/// </summary>
		public virtual void ConvertCoordinate(int sourceCoordinateSystem, int destinationCoordinateSystem, double x, double y, ref double resultX, ref double resultY)
		{
		 if (ocx == null) throw new AxHost.InvalidActiveXStateException("ConvertCoordinate", AxHost.ActiveXInvokeKind.MethodInvoke);
		 ocx.ConvertCoordinate(sourceCoordinateSystem, destinationCoordinateSystem, x, y, ref resultX, ref resultY);
		}
		/// <summary>
		/// ref because the same argument can be a file name or a byte array, and the control can
		/// return data through it. The version also controls StreamSize below.
		/// </summary>
		public virtual void SaveStream(ref object arrayOfBytesOrFileName, Matrox.ActiveMIL.Registration.RegStreamTypeConstants streamType, double version)
		{
		 if (ocx == null) throw new AxHost.InvalidActiveXStateException("SaveStream", AxHost.ActiveXInvokeKind.MethodInvoke);
		 ocx.SaveStream(ref arrayOfBytesOrFileName, streamType, version);
		}
		public virtual void LoadStream(ref object arrayOfBytesOrFileName, Matrox.ActiveMIL.Registration.RegStreamTypeConstants streamType)
		{
		 if (ocx == null) throw new AxHost.InvalidActiveXStateException("LoadStream", AxHost.ActiveXInvokeKind.MethodInvoke);
		 ocx.LoadStream(ref arrayOfBytesOrFileName, streamType);
		}
		public virtual void Save(string fileName)
		{
		 if (ocx == null) throw new AxHost.InvalidActiveXStateException("Save", AxHost.ActiveXInvokeKind.MethodInvoke);
		 ocx.Save(fileName);
		}
		public virtual void Load(string fileName)
		{
		 if (ocx == null) throw new AxHost.InvalidActiveXStateException("Load", AxHost.ActiveXInvokeKind.MethodInvoke);
		 ocx.Load(fileName);
		}
		public virtual void Calculate(object sourceObjectsArray)
		{
		 if (ocx == null) throw new AxHost.InvalidActiveXStateException("Calculate", AxHost.ActiveXInvokeKind.MethodInvoke);
		 ocx.Calculate(sourceObjectsArray);
		}
		/// <summary>
		/// Call this with the same version you will pass to SaveStream, so the size matches what
		/// will be written.
		/// </summary>
		public virtual int StreamSize(double version)
		{
		 if (ocx == null) throw new AxHost.InvalidActiveXStateException("StreamSize", AxHost.ActiveXInvokeKind.MethodInvoke);
		 return ocx.StreamSize(version);
		}
		public virtual bool CanChangePropertyNow(string propertyName)
		{
		 if (ocx == null) throw new AxHost.InvalidActiveXStateException("CanChangePropertyNow", AxHost.ActiveXInvokeKind.MethodInvoke);
		 return ocx.CanChangePropertyNow(propertyName);
		}
		/// <summary>
		/// The call goes through reflection because Missing.Value cannot be passed to the string
		/// parameter in a direct C# call. Any exception the control throws reaches the caller
		/// wrapped in TargetInvocationException. Zero is passed in the parent-window position.
		/// </summary>
		public virtual void CtlShowPropertyPages()
		{
		 if (ocx == null) throw new AxHost.InvalidActiveXStateException("CtlShowPropertyPages", AxHost.ActiveXInvokeKind.MethodInvoke);
		 // The caption slot gets Missing.Value, so it is left for the component to fill, and the
		 // other arguments are fixed values. The pages value is all pages.
		 object[] paramsArray = new object[]{Matrox.ActiveMIL.Registration.RegPropertyPagesConstants.regAllPropertyPages,System.Reflection.Missing.Value,0,true};
		 System.Type type = typeof(Matrox.ActiveMIL.Registration.IRegistrationControl);
		 System.Reflection.MethodInfo methodInfo = type.GetMethod("ShowPropertyPages");
		 methodInfo.Invoke(ocx, paramsArray);
		}
		/// <summary>
		/// Direct call for callers who supply every argument themselves.
		/// </summary>
		public virtual void CtlShowPropertyPages(Matrox.ActiveMIL.Registration.RegPropertyPagesConstants pages, string caption, int hWndParent, bool reserved)
		{
		 if (ocx == null) throw new AxHost.InvalidActiveXStateException("CtlShowPropertyPages", AxHost.ActiveXInvokeKind.MethodInvoke);
		 ocx.ShowPropertyPages(pages, caption, hWndParent, reserved);
		}

		/// <summary>
		/// Passes the fixed value 268435456 as the modification type; use the overload below to
		/// pick a different one.
		/// </summary>
		public virtual void Modified()
		{
		 if (ocx == null) throw new AxHost.InvalidActiveXStateException("Modified", AxHost.ActiveXInvokeKind.MethodInvoke);
		 ocx.Modified(268435456);
		}
		public virtual void Modified(int modificationType)
		{
		 if (ocx == null) throw new AxHost.InvalidActiveXStateException("Modified", AxHost.ActiveXInvokeKind.MethodInvoke);
		 ocx.Modified(modificationType);
		}
		/// <summary>
		/// Control sets a setting and Inquire below reads one, and both take their key from the
		/// same enumeration.
		/// </summary>
		public virtual void Control(Matrox.ActiveMIL.Registration.RegInquireAndControlConstants controlType, object controlValue)
		{
		 if (ocx == null) throw new AxHost.InvalidActiveXStateException("Control", AxHost.ActiveXInvokeKind.MethodInvoke);
		 ocx.Control(controlType, controlValue);
		}
		/// <summary>
		/// Returns object because the type of the result depends on which setting is asked for.
		/// </summary>
		public virtual object Inquire(Matrox.ActiveMIL.Registration.RegInquireAndControlConstants paramToInquire)
		{
		 if (ocx == null) throw new AxHost.InvalidActiveXStateException("Inquire", AxHost.ActiveXInvokeKind.MethodInvoke);
		 return ocx.Inquire(paramToInquire);
		}
		/// <summary>
		/// Free and Allocate change the state that IsAllocated reports.
		/// </summary>
		public virtual void Free()
		{
		 if (ocx == null) throw new AxHost.InvalidActiveXStateException("Free", AxHost.ActiveXInvokeKind.MethodInvoke);
		 ocx.Free();
		}
		public virtual void Allocate()
		{
		 if (ocx == null) throw new AxHost.InvalidActiveXStateException("Allocate", AxHost.ActiveXInvokeKind.MethodInvoke);
		 ocx.Allocate();
		}
		/// <summary>
		/// This getter and the setter below form a property as a pair of methods, told apart only
		/// by their parameters.
		/// </summary>
		public virtual string Name_Deprecated()
		{
		 if (ocx == null) throw new AxHost.InvalidActiveXStateException("Name_Deprecated", AxHost.ActiveXInvokeKind.MethodInvoke);
		 return ocx.Name_Deprecated();
		}
		public virtual void Name_Deprecated(string retval)
		{
		 if (ocx == null) throw new AxHost.InvalidActiveXStateException("Name_Deprecated", AxHost.ActiveXInvokeKind.MethodInvoke);
		 ocx.Name_Deprecated(retval);
		}



		#endregion Methods

		/// <summary>
		/// Errors here are reported through Debug.Fail and then swallowed, so the control still
		/// works but will not raise ResultsModified. The multicaster gets this wrapper as its
		/// parent so that events come back to it.
		/// </summary>
		protected override void CreateSink()
		{
			try {
				this.eventMulticaster = new AxMRegistrationEventMulticaster(this);
				// ConnectionPointCookie finds the control's connection point for
				// IRegistrationEvents and subscribes the multicaster to it.
				this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(Matrox.ActiveMIL.Registration.IRegistrationEvents));
			} catch (Exception ex) {
				System.Diagnostics.Debug.Fail("Exception occured while creating the Ax event sink. " + ex.ToString());
			}
		}
		/// <summary>
		/// Cuts the event connection made in CreateSink; failures are only reported through
		/// Debug.Fail.
		/// </summary>
		protected override void DetachSink()
		{
			try {
				this.cookie.Disconnect();
			} catch (Exception ex) {
				System.Diagnostics.Debug.Fail("Exception occured while detaching the Ax event sink. " + ex.ToString());
			}
		}
		/// <summary>
		/// The base implementation is passed as a callback so the helper can still call it.
		/// </summary>
		protected override void SetVisibleCore(bool value) { AxMatrox.ActiveMIL.AxHostSupport.SetVisibleCore(this, value, base.SetVisibleCore); }

		/// <summary>
		/// Same pattern as SetVisibleCore: the helper gets the base method and decides how to use
		/// it.
		/// </summary>
		protected override bool ProcessMnemonic(char charCode) { return AxMatrox.ActiveMIL.AxHostSupport.ProcessMnemonic(this, charCode, base.ProcessMnemonic); }

		/// <summary>
		/// The cast requires the COM object to support IRegistrationControl; if it does not, the
		/// error is only reported through Debug.Fail and ocx stays null.
		/// </summary>
		protected override void AttachInterfaces() 
		{
			try {
				this.ocx = (Matrox.ActiveMIL.Registration.IRegistrationControl)GetOcx();
			} catch (Exception ex) {
				System.Diagnostics.Debug.Fail("Exception occured while attaching interfaces. " + ex.ToString());
			}
		}
		#region Event handlers dispatchers
		/// <summary>
		/// Internal so the multicaster can call it. It does nothing when no handler is subscribed.
		/// </summary>
		internal void RaiseOnResultsModified(object sender, System.EventArgs e) { if (onResultsModified != null) onResultsModified(sender, e); }
		#endregion Event handlers dispatchers
	} // class AxMRegistration

	/// <summary>
	/// Implements the COM event interface, so the control calls these methods directly when it
	/// raises events.
	/// </summary>
	public class AxMRegistrationEventMulticaster : Matrox.ActiveMIL.Registration.IRegistrationEvents
	{
		private AxMRegistration parent;

		public AxMRegistrationEventMulticaster(AxMRegistration parent) { this.parent = parent; }

		/// <summary>
		/// Passes the parent as sender, so subscribers see the wrapper control rather than this
		/// object, together with empty EventArgs.
		/// </summary>
		public virtual void ResultsModified() { System.EventArgs e = new System.EventArgs(); parent.RaiseOnResultsModified(parent, e); }

	} // class AxMRegistrationEventMulticaster
} // namespace AxMatrox.ActiveMIL.Registration
