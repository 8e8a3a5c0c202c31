/*
 * Hosts a COM digitizer control in Windows Forms by deriving from AxHost and sending every
 * property, method and event through the IDigitizerControl reference kept in ocx. AxHost creates
 * the control from the class ID. AttachInterfaces then casts GetOcx() into ocx, and CreateSink
 * connects an AxMDigitizerEventMulticaster, built with a reference to this host, to the control's
 * IDigitizerEvents connection point through a cookie that DetachSink later disconnects. The
 * internal RaiseOn methods invoke the delegates that the custom event accessors store. Every
 * member checks ocx first, so none of them works until AttachInterfaces has succeeded.
 */
using System;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Drawing;
using System.Security.Permissions;
using System.Windows.Forms;
using System.Reflection;

namespace AxMatrox.ActiveMIL
{
    /// <summary>
    /// Windows Forms host for the COM digitizer control whose class ID is given here. Every member
    /// forwards to the control's IDigitizerControl interface held in ocx. While ocx is null, before
    /// the control is created or after AttachInterfaces could not cast it, each member throws
    /// InvalidActiveXStateException instead of calling through.
    /// </summary>
    [AxHost.ClsidAttribute("{b9475b93-8f25-11d0-914b-00a024d24992}")]
    [DefaultEventAttribute("GrabStart")]
    [DesignTimeVisibleAttribute(true)]
    public class AxMDigitizer : AxHost
    {
        /// <summary>
        /// This is null until AttachInterfaces succeeds. All members check it first.
        /// </summary>
        private Matrox.ActiveMIL.IDigitizerControl ocx = null;
        /// <summary>
        /// This is kept in a field so the sink object stays alive for as long as the connection
        /// exists.
        /// </summary>
        private AxMDigitizerEventMulticaster eventMulticaster = null;
        /// <summary>
        /// This is set only when CreateSink succeeds. DetachSink disconnects through it.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// This string must match the ClsidAttribute on the class, since AxHost creates the control
        /// from it.
        /// </summary>
        public AxMDigitizer() : base("b9475b93-8f25-11d0-914b-00a024d24992")
        {
            // Registers AboutBox so the designer's About command calls through to the control.
            SetAboutBoxDelegate(new System.Windows.Forms.AxHost.AboutBoxDelegate(AboutBox));
        }

        /// <summary>
        /// Each property keeps the same pattern. The DispId must match the member's dispatch ID on
        /// the control, and the null check reports the property name with PropertyGet or
        /// PropertySet.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x1)]
        public virtual Int32 DeviceNumber
        {
            // Members are virtual. An override that does not call base skips both the ocx check
            // and the dispatch call. The getter caches nothing, so each read is a new call into
            // the control, and a value the control changed itself shows up on the next read.
            get
            {
                // ocx is assigned only in AttachInterfaces. Any read before that has run, or after
                // its cast failed, lands here and throws instead of returning a default such as 0.
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("DeviceNumber", AxHost.ActiveXInvokeKind.PropertyGet);
                // The Int32 comes straight from the control. No range is imposed on this side.
                return ocx.DeviceNumber;
            }
            // Because of the Hidden serialization attribute, the designer never writes this
            // property into generated code, so any value must be assigned in code once ocx is set.
            set
            {
                // Assigning while ocx is null throws rather than storing the value for later.
                // Nothing set early is replayed when the control appears.
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("DeviceNumber", AxHost.ActiveXInvokeKind.PropertySet);
                // The value is handed over unchecked. Whether it is accepted, clamped or rejected
                // is up to the control.
                ocx.DeviceNumber = value;
            }
        }

        /// <summary>
        /// Browsable(false) keeps this out of the Properties window, and Hidden keeps it out of
        /// designer-generated code, so it can only be reached from code at run time.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x2)]
        public virtual Matrox.ActiveMIL.DigInitializationFlagConstants InitializationFlag
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("InitializationFlag", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.InitializationFlag;
            }
            set
            {
                // An enum value is passed as is. C# allows any integer to be cast to the enum
                // type, so a value such as (DigInitializationFlagConstants)999 reaches the control
                // unchanged, with no check here.
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("InitializationFlag", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.InitializationFlag = value;
            }
        }

        /// <summary>
        /// Unlike DeviceNumber, this property has no Browsable(false), so it appears in the
        /// Properties window. Hidden still stops the designer from saving it, so a value typed
        /// there is not written to generated code.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x3)]
        public virtual Boolean GrabFrameStartEvent
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabFrameStartEvent", AxHost.ActiveXInvokeKind.PropertyGet);
                // The GrabFrameStart event below never reads this flag. Subscribing to the event
                // and setting this property are separate steps in this class.
                return ocx.GrabFrameStartEvent;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabFrameStartEvent", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.GrabFrameStartEvent = value;
            }
        }

        /// <summary>
        /// The name pairs this with the GrabEnd event, but nothing here links them: the GrabEnd
        /// accessors touch only grabEndHandler, and this property touches only ocx.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x4)]
        public virtual Boolean GrabEndEvent
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabEndEvent", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.GrabEndEvent;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabEndEvent", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.GrabEndEvent = value;
            }
        }

        /// <summary>
        /// DefaultEventAttribute on the class names GrabStart, so double-clicking the control in
        /// the designer wires a GrabStart handler. That does not set this flag, which still has to
        /// be assigned through ocx.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x5)]
        public virtual Boolean GrabStartEvent
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabStartEvent", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.GrabStartEvent;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabStartEvent", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.GrabStartEvent = value;
            }
        }

        /// <summary>
        /// Each Grab*Event flag is its own dispatch member. Writing one of them changes no other
        /// flag on this side.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x6)]
        public virtual Boolean GrabFrameEndEvent
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabFrameEndEvent", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.GrabFrameEndEvent;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabFrameEndEvent", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.GrabFrameEndEvent = value;
            }
        }

        /// <summary>
        /// Field end is covered by three separate flags with DispIds 0x7, 0x8 and 0x9: any field,
        /// odd and even. Each is forwarded on its own, and the wrapper keeps no rule tying them
        /// together.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x7)]
        public virtual Boolean GrabFieldEndEvent
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabFieldEndEvent", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.GrabFieldEndEvent;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabFieldEndEvent", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.GrabFieldEndEvent = value;
            }
        }

        /// <summary>
        /// A change to one of the three field-end flags is never copied to the other two here.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x8)]
        public virtual Boolean GrabFieldEndOddEvent
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabFieldEndOddEvent", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.GrabFieldEndOddEvent;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabFieldEndOddEvent", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.GrabFieldEndOddEvent = value;
            }
        }

        /// <summary>
        /// Its matching event, GrabFieldEndEven, is raised through RaiseOnGrabFieldEndEven, which
        /// does not look at this flag.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x9)]
        public virtual Boolean GrabFieldEndEvenEvent
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabFieldEndEvenEvent", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.GrabFieldEndEvenEvent;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabFieldEndEvenEvent", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.GrabFieldEndEvenEvent = value;
            }
        }

        /// <summary>
        /// FrameStartEvent and the three FieldStart flags after it are Boolean pass-throughs with
        /// DispIds 0xa to 0xd. Their pairing with the FrameStart and FieldStart events exists only
        /// by name.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0xa)]
        public virtual Boolean FrameStartEvent
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("FrameStartEvent", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.FrameStartEvent;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("FrameStartEvent", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.FrameStartEvent = value;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0xb)]
        public virtual Boolean FieldStartEvent
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("FieldStartEvent", AxHost.ActiveXInvokeKind.PropertyGet);
                // The getter returns the control's current value, which can differ from the last
                // value written if the control changed or refused it.
                return ocx.FieldStartEvent;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("FieldStartEvent", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.FieldStartEvent = value;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0xc)]
        public virtual Boolean FieldStartOddEvent
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("FieldStartOddEvent", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.FieldStartOddEvent;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("FieldStartOddEvent", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.FieldStartOddEvent = value;
            }
        }

        /// <summary>
        /// The even counterpart of FieldStartOddEvent. Setting both true is two separate calls, and
        /// the control sees them one at a time.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0xd)]
        public virtual Boolean FieldStartEvenEvent
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("FieldStartEvenEvent", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.FieldStartEvenEvent;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("FieldStartEvenEvent", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.FieldStartEvenEvent = value;
            }
        }

        /// <summary>
        /// A Double is forwarded without any check, so NaN, infinities, zero or negative values all
        /// reach the control, which decides what to do with them.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0xe)]
        public virtual Double ScaleX
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ScaleX", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.ScaleX;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ScaleX", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.ScaleX = value;
            }
        }

        /// <summary>
        /// ScaleY is independent of ScaleX, and setting one axis does not change the other here. A
        /// uniform scale of one half needs two assignments, ScaleX = 0.5 and then ScaleY = 0.5,
        /// each a separate call.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0xf)]
        public virtual Double ScaleY
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ScaleY", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.ScaleY;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ScaleY", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.ScaleY = value;
            }
        }

        /// <summary>
        /// The Int32 is passed through unchanged. Zero and negative numbers are not filtered here.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x10)]
        public virtual Int32 GrabFieldNumber
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabFieldNumber", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.GrabFieldNumber;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabFieldNumber", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.GrabFieldNumber = value;
            }
        }

        /// <summary>
        /// Browsable(false) hides this from the Properties window, but it is still marked Bindable.
        /// Data binding set up in code can reach it even though the designer grid does not list it.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x11)]
        public virtual Boolean GrabHaltOnNextField
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabHaltOnNextField", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.GrabHaltOnNextField;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabHaltOnNextField", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.GrabHaltOnNextField = value;
            }
        }

        /// <summary>
        /// This uses the same DigSignalSourceConstants type as Exposure1Source, Exposure2Source and
        /// InputSignalSource, and the TriggerFormat methods take a value of this type as
        /// hardwarePort.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x12)]
        public virtual Matrox.ActiveMIL.DigSignalSourceConstants TriggerSource
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("TriggerSource", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.TriggerSource;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("TriggerSource", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.TriggerSource = value;
            }
        }

        /// <summary>
        /// The UserBit properties carry no Bindable attribute and are hidden from the Properties
        /// window. Their DispIds do not follow the digit in the name: UserBit0 is 0x13, UserBit2 to
        /// UserBit5 are 0x14 to 0x17, and UserBit1 is 0x1b.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x13)]
        public virtual Boolean UserBit0
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserBit0", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.UserBit0;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserBit0", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.UserBit0 = value;
            }
        }

        /// <summary>
        /// Each UserBit is a separate dispatch member. Writing UserBit2 changes nothing that
        /// UserBit0 or UserBit3 returns on this side.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x14)]
        public virtual Boolean UserBit2
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserBit2", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.UserBit2;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserBit2", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.UserBit2 = value;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x15)]
        public virtual Boolean UserBit3
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserBit3", AxHost.ActiveXInvokeKind.PropertyGet);
                // Reading several bits means several independent calls. The bits are not read as
                // one snapshot, so the control can change one between two reads.
                return ocx.UserBit3;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserBit3", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.UserBit3 = value;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x16)]
        public virtual Boolean UserBit4
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserBit4", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.UserBit4;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserBit4", AxHost.ActiveXInvokeKind.PropertySet);
                // Each write is its own call to the control. Setting several bits means several
                // calls, and this wrapper does no batching.
                ocx.UserBit4 = value;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x17)]
        public virtual Boolean UserBit5
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserBit5", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.UserBit5;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserBit5", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.UserBit5 = value;
            }
        }

        /// <summary>
        /// Enabling the trigger and choosing its source and mode are three separate properties
        /// here: TriggerEnabled, TriggerSource and TriggerMode. Each assignment reaches the control
        /// at once, in whatever order the caller writes them.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x18)]
        public virtual Boolean TriggerEnabled
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("TriggerEnabled", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.TriggerEnabled;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("TriggerEnabled", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.TriggerEnabled = value;
            }
        }

        /// <summary>
        /// GrabStartMode and GrabMode use different enum types, DigGrabStartModeConstants and
        /// DigGrabModeConstants. The compiler rejects a value of one assigned to the other unless
        /// it is cast.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x19)]
        public virtual Matrox.ActiveMIL.DigGrabStartModeConstants GrabStartMode
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabStartMode", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.GrabStartMode;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabStartMode", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.GrabStartMode = value;
            }
        }

        /// <summary>
        /// This is forwarded directly and is not checked against GrabInProgress. Whether a change
        /// is allowed during a grab is decided by the control, and CanChangePropertyNow can be
        /// asked first.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x1a)]
        public virtual Matrox.ActiveMIL.DigGrabModeConstants GrabMode
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabMode", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.GrabMode;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabMode", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.GrabMode = value;
            }
        }

        /// <summary>
        /// UserBit1 sits at DispId 0x1b, after GrabMode and not between UserBit0 and UserBit2. Each
        /// DispId must be kept as declared, not renumbered by name.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x1b)]
        public virtual Boolean UserBit1
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserBit1", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.UserBit1;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserBit1", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.UserBit1 = value;
            }
        }

        /// <summary>
        /// DigSignalModeConstants is shared with Exposure1Mode and Exposure2Mode, so the compiler
        /// accepts a value meant for one of them here.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x1c)]
        public virtual Matrox.ActiveMIL.DigSignalModeConstants TriggerMode
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("TriggerMode", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.TriggerMode;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("TriggerMode", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.TriggerMode = value;
            }
        }

        /// <summary>
        /// AutomaticInputGain (DispId 0x68) is a separate Boolean. This setter neither clears nor
        /// reads it.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x1d)]
        public virtual Matrox.ActiveMIL.DigInputGainConstants InputGain
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("InputGain", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.InputGain;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("InputGain", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.InputGain = value;
            }
        }

        /// <summary>
        /// The Exposure1 settings are spread over Enabled, Source, Mode, Time, TimeDelay,
        /// ClockSource and Format. Each is forwarded as soon as it is assigned, so the control sees
        /// them one at a time in the caller's order.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x1e)]
        public virtual Boolean Exposure1Enabled
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure1Enabled", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Exposure1Enabled;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure1Enabled", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Exposure1Enabled = value;
            }
        }

        /// <summary>
        /// This uses the same source enum as TriggerSource. Sharing a value with the trigger is not
        /// checked here.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x1f)]
        public virtual Matrox.ActiveMIL.DigSignalSourceConstants Exposure1Source
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure1Source", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Exposure1Source;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure1Source", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Exposure1Source = value;
            }
        }

        /// <summary>
        /// Hidden from the Properties window, but still Bindable, like GrabHaltOnNextField.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x20)]
        public virtual Boolean ExposureBypass
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ExposureBypass", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.ExposureBypass;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ExposureBypass", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.ExposureBypass = value;
            }
        }

        /// <summary>
        /// UserInFormat and UserOutFormat share DigUserFormatConstants with Exposure1Format,
        /// Exposure2Format and the TriggerFormat methods, so any of those values compiles here.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x21)]
        public virtual Matrox.ActiveMIL.DigUserFormatConstants UserInFormat
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserInFormat", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.UserInFormat;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserInFormat", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.UserInFormat = value;
            }
        }

        /// <summary>
        /// This is independent of UserInFormat. Giving both the same value is two separate calls.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x22)]
        public virtual Matrox.ActiveMIL.DigUserFormatConstants UserOutFormat
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserOutFormat", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.UserOutFormat;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserOutFormat", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.UserOutFormat = value;
            }
        }

        /// <summary>
        /// Not shown in the Properties window. The LUT object (0x54) and LUTEnabled (0x67) are
        /// separate members, and this setter touches neither of them.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x23)]
        public virtual Matrox.ActiveMIL.DigLUTPaletteConstants LUTPalette
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("LUTPalette", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.LUTPalette;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("LUTPalette", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.LUTPalette = value;
            }
        }

        /// <summary>
        /// A plain Boolean forward with DispId 0x24. It is visible in the Properties window, though
        /// the designer does not save it.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x24)]
        public virtual Boolean InputTypeVCR
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("InputTypeVCR", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.InputTypeVCR;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("InputTypeVCR", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.InputTypeVCR = value;
            }
        }

        /// <summary>
        /// Hidden from the Properties window and still Bindable. The Boolean is forwarded as given.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x25)]
        public virtual Boolean ExternalChrominance
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ExternalChrominance", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.ExternalChrominance;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ExternalChrominance", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.ExternalChrominance = value;
            }
        }

        /// <summary>
        /// Exposure1Mode is 0x26, set apart from the other Exposure1 members. Only the DispId
        /// attribute matters for dispatch, not where the member sits in the class.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x26)]
        public virtual Matrox.ActiveMIL.DigSignalModeConstants Exposure1Mode
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure1Mode", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Exposure1Mode;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure1Mode", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Exposure1Mode = value;
            }
        }

        /// <summary>
        /// BlackReference and WhiteReference are separate Double properties. Nothing here makes
        /// black stay below white, so a pair such as 0.8 and 0.2 is forwarded as readily as 0.2 and
        /// 0.8.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x27)]
        public virtual Double BlackReference
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("BlackReference", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.BlackReference;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("BlackReference", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.BlackReference = value;
            }
        }

        /// <summary>
        /// UseVoltageReference (0x92) is another property. This one is forwarded without reading
        /// it.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x28)]
        public virtual Double WhiteReference
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("WhiteReference", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.WhiteReference;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("WhiteReference", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.WhiteReference = value;
            }
        }

        /// <summary>
        /// Brightness, Contrast, Hue and Saturation are Int32 pass-throughs with DispIds 0x29 to
        /// 0x2c. No range is enforced here, so -1 or Int32.MaxValue goes straight to the control.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x29)]
        public virtual Int32 Brightness
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Brightness", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Brightness;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Brightness", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Brightness = value;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x2a)]
        public virtual Int32 Contrast
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Contrast", AxHost.ActiveXInvokeKind.PropertyGet);
                // Each read is a fresh call, so a value the control adjusted after a write shows
                // up here rather than the number written.
                return ocx.Contrast;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Contrast", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Contrast = value;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x2b)]
        public virtual Int32 Hue
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Hue", AxHost.ActiveXInvokeKind.PropertyGet);
                // The same unchecked Int32 forward as Brightness.
                return ocx.Hue;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Hue", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Hue = value;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x2c)]
        public virtual Int32 Saturation
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Saturation", AxHost.ActiveXInvokeKind.PropertyGet);
                // The same unchecked Int32 forward as Brightness.
                return ocx.Saturation;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Saturation", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Saturation = value;
            }
        }

        /// <summary>
        /// The Sound members, 0x2d to 0x30, are all hidden from the Properties window but still
        /// marked Bindable.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x2d)]
        public virtual Int32 SoundVolume
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SoundVolume", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.SoundVolume;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SoundVolume", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.SoundVolume = value;
            }
        }

        /// <summary>
        /// An Int32 forwarded unchecked, independent of SoundVolume and SoundTreble.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x2e)]
        public virtual Int32 SoundBass
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SoundBass", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.SoundBass;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SoundBass", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.SoundBass = value;
            }
        }

        /// <summary>
        /// An Int32 forwarded unchecked, independent of SoundVolume and SoundBass.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x2f)]
        public virtual Int32 SoundTreble
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SoundTreble", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.SoundTreble;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SoundTreble", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.SoundTreble = value;
            }
        }

        /// <summary>
        /// The enum value is passed as is. A cast integer the enum does not define still reaches
        /// the control.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x30)]
        public virtual Matrox.ActiveMIL.DigSoundTypeConstants SoundType
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SoundType", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.SoundType;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SoundType", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.SoundType = value;
            }
        }

        /// <summary>
        /// The Exposure2 group repeats the Exposure1 group, with its own DispIds: Enabled 0x31,
        /// Mode 0x32 and Source 0x33. Nothing here copies values between the two groups.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x31)]
        public virtual Boolean Exposure2Enabled
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure2Enabled", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Exposure2Enabled;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure2Enabled", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Exposure2Enabled = value;
            }
        }

        /// <summary>
        /// This shares DigSignalModeConstants with TriggerMode and Exposure1Mode.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x32)]
        public virtual Matrox.ActiveMIL.DigSignalModeConstants Exposure2Mode
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure2Mode", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Exposure2Mode;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure2Mode", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Exposure2Mode = value;
            }
        }

        /// <summary>
        /// This shares DigSignalSourceConstants with TriggerSource and Exposure1Source.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x33)]
        public virtual Matrox.ActiveMIL.DigSignalSourceConstants Exposure2Source
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure2Source", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Exposure2Source;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure2Source", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Exposure2Source = value;
            }
        }

        /// <summary>
        /// Exposure times and delays are Doubles forwarded as given. This wrapper attaches no unit
        /// and does no conversion.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x34)]
        public virtual Double Exposure1Time
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure1Time", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Exposure1Time;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure1Time", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Exposure1Time = value;
            }
        }

        /// <summary>
        /// This is independent of Exposure1Time. Setting one does not change the other here.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x35)]
        public virtual Double Exposure2Time
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure2Time", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Exposure2Time;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure2Time", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Exposure2Time = value;
            }
        }

        /// <summary>
        /// Exposure2TimeDelay is 0x36 and Exposure1TimeDelay is 0x37, the reverse of the name
        /// order. Matching members by name instead of DispId would swap the two delays.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x36)]
        public virtual Double Exposure2TimeDelay
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure2TimeDelay", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Exposure2TimeDelay;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure2TimeDelay", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Exposure2TimeDelay = value;
            }
        }

        /// <summary>
        /// The DispId must stay 0x37, so that this forwards to the delay that matches Exposure1.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x37)]
        public virtual Double Exposure1TimeDelay
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure1TimeDelay", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Exposure1TimeDelay;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure1TimeDelay", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Exposure1TimeDelay = value;
            }
        }

        /// <summary>
        /// This is read-only and reflects the control's current grab state. It has no setter to
        /// forward to.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x38)]
        public virtual Boolean GrabInProgress
        {
            // Each read asks the control again, so a loop that polls this sees changes between
            // reads. A value already read can be out of date by the time the caller acts on it.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabInProgress", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.GrabInProgress;
            }
        }

        /// <summary>
        /// This is read-only. The size comes from the control, so there is no setter.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x39)]
        public virtual Int32 SizeX
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SizeX", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.SizeX;
            }
        }

        /// <summary>
        /// Read-only like SizeX. No setter is declared, so an assignment fails at compile time.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x3a)]
        public virtual Int32 SizeY
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SizeY", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.SizeY;
            }
        }

        /// <summary>
        /// DispIds 0x39 to 0x42 are all read-only getters. None of them can be written through this
        /// wrapper.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x3b)]
        public virtual Int32 NumberOfBands
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("NumberOfBands", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.NumberOfBands;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x3c)]
        public virtual Int32 DataDepth
        {
            // The Int32 comes back as the control reports it, with no check or conversion here.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("DataDepth", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.DataDepth;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x3d)]
        public virtual Matrox.ActiveMIL.DigDataTypeConstants DataType
        {
            // An enum value returned by the control is not checked against the declared names. A
            // value the enum does not define comes back as a bare number.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("DataType", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.DataType;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x3e)]
        public virtual Matrox.ActiveMIL.DigColorModeConstants ColorMode
        {
            // Read-only, like DataType. The returned enum value is passed through unchecked.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ColorMode", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.ColorMode;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x3f)]
        public virtual Matrox.ActiveMIL.DigScanModeConstants ScanMode
        {
            // Read-only. The value depends on the control's current state and is fetched on every
            // read.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ScanMode", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.ScanMode;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x40)]
        public virtual Matrox.ActiveMIL.DigInputModeConstants InputMode
        {
            // Read-only enum. Each read is a new call to the control.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("InputMode", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.InputMode;
            }
        }

        /// <summary>
        /// Read-only and hidden from the Properties window. It shares DigSignalSourceConstants with
        /// the trigger and exposure sources.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x41)]
        public virtual Matrox.ActiveMIL.DigSignalSourceConstants InputSignalSource
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("InputSignalSource", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.InputSignalSource;
            }
        }

        /// <summary>
        /// A read-only Boolean. Two reads in a row can differ if the control's state changes
        /// between them.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x42)]
        public virtual Boolean InputSignalPresent
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("InputSignalPresent", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.InputSignalPresent;
            }
        }

        /// <summary>
        /// SignalChannel, SyncChannel, Channel and ReferenceChannel all use DigChannelConstants. A
        /// value meant for one can be assigned to another without a compile error.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x43)]
        public virtual Matrox.ActiveMIL.DigChannelConstants SignalChannel
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SignalChannel", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.SignalChannel;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SignalChannel", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.SignalChannel = value;
            }
        }

        /// <summary>
        /// This is independent of SignalChannel. Setting both to the same value is two calls, and
        /// nothing here requires them to match or differ.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x44)]
        public virtual Matrox.ActiveMIL.DigChannelConstants SyncChannel
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SyncChannel", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.SyncChannel;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SyncChannel", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.SyncChannel = value;
            }
        }

        /// <summary>
        /// TunerChannel and TunerBand are hidden Int32 pass-throughs. No range check is made, and
        /// neither setter touches the other.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x45)]
        public virtual Int32 TunerChannel
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("TunerChannel", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.TunerChannel;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("TunerChannel", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.TunerChannel = value;
            }
        }

        /// <summary>
        /// An Int32 forwarded unchecked, separate from TunerChannel.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x46)]
        public virtual Int32 TunerBand
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("TunerBand", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.TunerBand;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("TunerBand", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.TunerBand = value;
            }
        }

        /// <summary>
        /// A Boolean forwarded as given, with DispId 0x47.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x47)]
        public virtual Boolean GrabReservedColors
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabReservedColors", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.GrabReservedColors;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabReservedColors", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.GrabReservedColors = value;
            }
        }

        /// <summary>
        /// The Int32 is forwarded unchanged. No unit conversion is done, and zero or negative
        /// values are not checked on this side.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x48)]
        public virtual Int32 GrabTimeout
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabTimeout", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.GrabTimeout;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabTimeout", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.GrabTimeout = value;
            }
        }

        /// <summary>
        /// The enum is passed as is. GrabFailRetryNumber, just below, is a separate property.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x49)]
        public virtual Matrox.ActiveMIL.DigGrabFailCheckConstants GrabFailCheck
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabFailCheck", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.GrabFailCheck;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabFailCheck", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.GrabFailCheck = value;
            }
        }

        /// <summary>
        /// The retry count is forwarded unchecked, so zero or a negative number reaches the
        /// control.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x4a)]
        public virtual Int32 GrabFailRetryNumber
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabFailRetryNumber", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.GrabFailRetryNumber;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabFailRetryNumber", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.GrabFailRetryNumber = value;
            }
        }

        /// <summary>
        /// This is read-only and is the control's own identifier.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x4b)]
        public virtual Int32 MilID
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("MilID", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.MilID;
            }
        }

        /// <summary>
        /// Channel shares DigChannelConstants with SignalChannel, SyncChannel and ReferenceChannel,
        /// and is set independently of them.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x4c)]
        public virtual Matrox.ActiveMIL.DigChannelConstants Channel
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Channel", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Channel;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Channel", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Channel = value;
            }
        }

        /// <summary>
        /// Allocate and Free are separate methods below. Setting this property calls neither of
        /// them on this side.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x4d)]
        public virtual Boolean AutomaticAllocation
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("AutomaticAllocation", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.AutomaticAllocation;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("AutomaticAllocation", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.AutomaticAllocation = value;
            }
        }

        /// <summary>
        /// CanChangePropertyNow and EnumeratePropertyValues are separate methods. This flag is
        /// forwarded without changing how they are called here.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x4e)]
        public virtual Boolean PropertyValidation
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("PropertyValidation", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.PropertyValidation;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("PropertyValidation", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.PropertyValidation = value;
            }
        }

        /// <summary>
        /// The String is forwarded as is, null included, with no trimming or validation. No member
        /// of this class uses DispId 0x50, and the next one is 0x51.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x4f)]
        public virtual String Format
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Format", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Format;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Format", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Format = value;
            }
        }

        /// <summary>
        /// This uses DigChannelConstants like the other channel properties, so the compiler cannot
        /// catch a value meant for another of them.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x51)]
        public virtual Matrox.ActiveMIL.DigChannelConstants ReferenceChannel
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ReferenceChannel", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.ReferenceChannel;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ReferenceChannel", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.ReferenceChannel = value;
            }
        }

        /// <summary>
        /// Unlike GrabFieldNumber, this is hidden from the Properties window and not Bindable. The
        /// Int32 is forwarded unchecked.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x52)]
        public virtual Int32 GrabFrameNumber
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabFrameNumber", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.GrabFrameNumber;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabFrameNumber", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.GrabFrameNumber = value;
            }
        }

        /// <summary>
        /// Typed as Object, so the compiler accepts any value, null included. A value of the wrong
        /// type fails only at run time inside the call, not at compile time.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x53)]
        public virtual Object OwnerSystem
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("OwnerSystem", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.OwnerSystem;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("OwnerSystem", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.OwnerSystem = value;
            }
        }

        /// <summary>
        /// Returns the LUT object the control hands back. There is no setter, so it cannot be
        /// replaced through this wrapper.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x54)]
        public virtual Matrox.ActiveMIL.LUT LUT
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("LUT", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.LUT;
            }
        }

        /// <summary>
        /// Object-typed like OwnerSystem. Any reference compiles, and the control alone decides
        /// what it accepts.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x55)]
        public virtual Object Buffer
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Buffer", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Buffer;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Buffer", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Buffer = value;
            }
        }

        /// <summary>
        /// Read-only, and returns the control's RegionOfInterest object. No member here replaces
        /// it.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x56)]
        public virtual Matrox.ActiveMIL.RegionOfInterest InputRegion
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("InputRegion", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.InputRegion;
            }
        }

        /// <summary>
        /// This wrapper keeps no allocation state of its own. The answer comes from the control on
        /// every read.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x57)]
        public virtual Boolean IsAllocated
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsAllocated", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.IsAllocated;
            }
        }

        /// <summary>
        /// Object-typed and hidden. DispIds 0x58 to 0x61 are not used by any member of this class.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x62)]
        public virtual Object Image
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Image", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Image;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Image", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Image = value;
            }
        }

        /// <summary>
        /// Read-only. CtlFocus below calls the control's Focus method directly and does not read
        /// this property.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x63)]
        public virtual Matrox.ActiveMIL.FocusParameters FocusParameters
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("FocusParameters", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.FocusParameters;
            }
        }

        /// <summary>
        /// GrabDirectionX and GrabDirectionY share DigGrabDirectionConstants and are set
        /// independently, one call each.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x65)]
        public virtual Matrox.ActiveMIL.DigGrabDirectionConstants GrabDirectionX
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabDirectionX", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.GrabDirectionX;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabDirectionX", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.GrabDirectionX = value;
            }
        }

        /// <summary>
        /// This is independent of GrabDirectionX. Nothing here keeps the two directions related.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x66)]
        public virtual Matrox.ActiveMIL.DigGrabDirectionConstants GrabDirectionY
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabDirectionY", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.GrabDirectionY;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabDirectionY", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.GrabDirectionY = value;
            }
        }

        /// <summary>
        /// The LUT object itself comes from the read-only LUT property. This flag is forwarded on
        /// its own.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x67)]
        public virtual Boolean LUTEnabled
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("LUTEnabled", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.LUTEnabled;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("LUTEnabled", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.LUTEnabled = value;
            }
        }

        /// <summary>
        /// This is forwarded without reading or changing InputGain.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x68)]
        public virtual Boolean AutomaticInputGain
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("AutomaticInputGain", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.AutomaticInputGain;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("AutomaticInputGain", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.AutomaticInputGain = value;
            }
        }

        /// <summary>
        /// Read-only. It returns the control's SerialPort object and has no setter.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x69)]
        public virtual Matrox.ActiveMIL.SerialPort SerialPort
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SerialPort", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.SerialPort;
            }
        }

        /// <summary>
        /// The SerialPortData event below never reads this flag. Subscribing and setting it are
        /// separate steps.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x6a)]
        public virtual Boolean SerialPortDataEvent
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SerialPortDataEvent", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.SerialPortDataEvent;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SerialPortDataEvent", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.SerialPortDataEvent = value;
            }
        }

        /// <summary>
        /// UserBit6 to UserBit8 use DispIds 0x6b to 0x6d, and UserBit9 and UserBit10 use 0x79 and
        /// 0x7a. Like the other UserBit properties, they are hidden and not Bindable.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x6b)]
        public virtual Boolean UserBit6
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserBit6", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.UserBit6;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserBit6", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.UserBit6 = value;
            }
        }

        /// <summary>
        /// Each write is a separate call to the control, unrelated to the other bits on this side.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x6c)]
        public virtual Boolean UserBit7
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserBit7", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.UserBit7;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserBit7", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.UserBit7 = value;
            }
        }

        /// <summary>
        /// The Boolean is forwarded as given.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x6d)]
        public virtual Boolean UserBit8
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserBit8", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.UserBit8;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserBit8", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.UserBit8 = value;
            }
        }

        /// <summary>
        /// Typed as Object, so a wrong type shows up only at run time. CalibrationName (0x77) is a
        /// separate String property.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x6e)]
        public virtual Object Calibration
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Calibration", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Calibration;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Calibration", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Calibration = value;
            }
        }

        /// <summary>
        /// The String is forwarded as is, null included. Script (0x70) is a separate read-only
        /// Object.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x6f)]
        public virtual String ScriptText
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ScriptText", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.ScriptText;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ScriptText", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.ScriptText = value;
            }
        }

        /// <summary>
        /// Read-only and Object-typed, so callers cast the result themselves.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x70)]
        public virtual Object Script
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Script", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Script;
            }
        }

        /// <summary>
        /// The GrabFieldStart flags, 0x72 to 0x74, are hidden but Bindable. No event named
        /// GrabFieldStart is declared in this class.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x72)]
        public virtual Boolean GrabFieldStartEvent
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabFieldStartEvent", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.GrabFieldStartEvent;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabFieldStartEvent", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.GrabFieldStartEvent = value;
            }
        }

        /// <summary>
        /// This is independent of GrabFieldStartEvent and GrabFieldStartEvenEvent.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x73)]
        public virtual Boolean GrabFieldStartOddEvent
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabFieldStartOddEvent", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.GrabFieldStartOddEvent;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabFieldStartOddEvent", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.GrabFieldStartOddEvent = value;
            }
        }

        /// <summary>
        /// This is independent of GrabFieldStartEvent and GrabFieldStartOddEvent.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x74)]
        public virtual Boolean GrabFieldStartEvenEvent
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabFieldStartEvenEvent", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.GrabFieldStartEvenEvent;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabFieldStartEvenEvent", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.GrabFieldStartEvenEvent = value;
            }
        }

        /// <summary>
        /// The String is forwarded unchanged. Whether this name and the OwnerSystem object stay
        /// consistent is left to the control.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x75)]
        public virtual String OwnerSystemName
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("OwnerSystemName", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.OwnerSystemName;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("OwnerSystemName", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.OwnerSystemName = value;
            }
        }

        /// <summary>
        /// The String is forwarded unchanged. The Image property (0x62) is a separate Object.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x76)]
        public virtual String ImageName
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ImageName", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.ImageName;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ImageName", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.ImageName = value;
            }
        }

        /// <summary>
        /// The String is forwarded unchanged, with no trimming or null check.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x77)]
        public virtual String CalibrationName
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("CalibrationName", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.CalibrationName;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("CalibrationName", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.CalibrationName = value;
            }
        }

        /// <summary>
        /// It is hidden and not Bindable, like the other UserBit members.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x79)]
        public virtual Boolean UserBit9
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserBit9", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.UserBit9;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserBit9", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.UserBit9 = value;
            }
        }

        /// <summary>
        /// UserBit10 uses DispId 0x7a, the last individual user bit in this class. UserBits (0x94)
        /// is a separate object.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x7a)]
        public virtual Boolean UserBit10
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserBit10", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.UserBit10;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserBit10", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.UserBit10 = value;
            }
        }

        /// <summary>
        /// The enum value is forwarded as is. Any integer cast to the enum compiles.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x7b)]
        public virtual Matrox.ActiveMIL.DigScaleQualityConstants ScaleQuality
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ScaleQuality", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.ScaleQuality;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ScaleQuality", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.ScaleQuality = value;
            }
        }

        /// <summary>
        /// The Exposure1 and Exposure2 clock sources share DigExposureClockSourceConstants and are
        /// set one call each.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x7c)]
        public virtual Matrox.ActiveMIL.DigExposureClockSourceConstants Exposure1ClockSource
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure1ClockSource", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Exposure1ClockSource;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure1ClockSource", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Exposure1ClockSource = value;
            }
        }

        /// <summary>
        /// This is independent of Exposure1ClockSource.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x7d)]
        public virtual Matrox.ActiveMIL.DigExposureClockSourceConstants Exposure2ClockSource
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure2ClockSource", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Exposure2ClockSource;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure2ClockSource", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Exposure2ClockSource = value;
            }
        }

        /// <summary>
        /// No member of this class uses DispId 0x7e. The camera lock members start at 0x7f.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x7f)]
        public virtual Boolean CameraLockEnabled
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("CameraLockEnabled", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.CameraLockEnabled;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("CameraLockEnabled", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.CameraLockEnabled = value;
            }
        }

        /// <summary>
        /// This is independent of CameraLockEnabled. Nothing here makes either depend on the other.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x80)]
        public virtual Boolean CameraColorLockEnabled
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("CameraColorLockEnabled", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.CameraColorLockEnabled;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("CameraColorLockEnabled", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.CameraColorLockEnabled = value;
            }
        }

        /// <summary>
        /// The lock and unlock sensitivities are two independent Int32 values. Nothing here
        /// requires them to be ordered or different, so 5 and 5 are forwarded as readily as 3 and
        /// 7.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x81)]
        public virtual Int32 CameraLockSensitivity
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("CameraLockSensitivity", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.CameraLockSensitivity;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("CameraLockSensitivity", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.CameraLockSensitivity = value;
            }
        }

        /// <summary>
        /// The Int32 is forwarded unchecked, separate from CameraLockSensitivity.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x82)]
        public virtual Int32 CameraUnlockSensitivity
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("CameraUnlockSensitivity", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.CameraUnlockSensitivity;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("CameraUnlockSensitivity", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.CameraUnlockSensitivity = value;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x83)]
        public virtual Boolean IsCameraLocked
        {
            // A read-only Boolean fetched on each read, so it can change between reads.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsCameraLocked", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.IsCameraLocked;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x84)]
        public virtual Boolean IsCameraPresent
        {
            // Read-only. The CameraPresent event is a separate member and does not update this
            // value on this side.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsCameraPresent", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.IsCameraPresent;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x85)]
        public virtual Boolean CameraLockEvent
        {
            // The CameraLock event accessors never read this flag.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("CameraLockEvent", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.CameraLockEvent;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("CameraLockEvent", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.CameraLockEvent = value;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x86)]
        public virtual Boolean CameraPresentEvent
        {
            // The CameraPresent event accessors never read this flag.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("CameraPresentEvent", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.CameraPresentEvent;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("CameraPresentEvent", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.CameraPresentEvent = value;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x87)]
        public virtual Double Exposure1ClockFrequency
        {
            // A read-only Double with no setter. Each read returns whatever the control reports
            // now.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure1ClockFrequency", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Exposure1ClockFrequency;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x88)]
        public virtual Double Exposure2ClockFrequency
        {
            // A read-only counterpart of Exposure1ClockFrequency, DispId 0x88.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure2ClockFrequency", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Exposure2ClockFrequency;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x89)]
        public virtual Matrox.ActiveMIL.DigInterpolationModeConstants InterpolationMode
        {
            // The enum value is forwarded as is.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("InterpolationMode", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.InterpolationMode;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("InterpolationMode", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.InterpolationMode = value;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x8a)]
        public virtual Boolean LastGrabInTrueImage
        {
            // The Boolean is forwarded as given, with DispId 0x8a.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("LastGrabInTrueImage", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.LastGrabInTrueImage;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("LastGrabInTrueImage", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.LastGrabInTrueImage = value;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x8b)]
        public virtual Boolean GrabContinuousEndTrigger
        {
            // The GrabContinuous method is a separate call. This flag is forwarded without
            // starting or stopping anything here.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabContinuousEndTrigger", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.GrabContinuousEndTrigger;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabContinuousEndTrigger", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.GrabContinuousEndTrigger = value;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x8c)]
        public virtual Matrox.ActiveMIL.MultipleBuffering MultipleBuffering
        {
            // Read-only. It returns the control's MultipleBuffering object, and no member here
            // replaces it.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("MultipleBuffering", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.MultipleBuffering;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x8e)]
        public virtual Object SynchronizeOnGrabStart
        {
            // Object-typed, so any reference compiles. DispId 0x8d is not used by any member of
            // this class.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SynchronizeOnGrabStart", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.SynchronizeOnGrabStart;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SynchronizeOnGrabStart", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.SynchronizeOnGrabStart = value;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x8f)]
        public virtual Object SynchronizeOnGrabEnd
        {
            // Object-typed like SynchronizeOnGrabStart, and set independently of it.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SynchronizeOnGrabEnd", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.SynchronizeOnGrabEnd;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SynchronizeOnGrabEnd", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.SynchronizeOnGrabEnd = value;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x90)]
        public virtual Matrox.ActiveMIL.DigInputFilterConstants InputFilter
        {
            // The enum value is forwarded unchecked.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("InputFilter", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.InputFilter;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("InputFilter", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.InputFilter = value;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x91)]
        public virtual Double GrabPeriod
        {
            // A read-only Double. It cannot be assigned through this wrapper.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("GrabPeriod", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.GrabPeriod;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x92)]
        public virtual Boolean UseVoltageReference
        {
            // This is independent of BlackReference and WhiteReference. Setting it does not resend
            // them.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UseVoltageReference", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.UseVoltageReference;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UseVoltageReference", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.UseVoltageReference = value;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x93)]
        public virtual Matrox.ActiveMIL.Bayer Bayer
        {
            // Read-only. It returns the control's Bayer object.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Bayer", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Bayer;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x94)]
        public virtual Matrox.ActiveMIL.DigitizerUserBits UserBits
        {
            // Read-only object, DispId 0x94. The individual UserBit properties are separate
            // dispatch members.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserBits", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.UserBits;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x95)]
        public virtual Boolean UserBitChangedEvent
        {
            // The UserBitChanged event accessors never read this flag.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserBitChangedEvent", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.UserBitChangedEvent;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserBitChangedEvent", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.UserBitChangedEvent = value;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x98)]
        public virtual Boolean LiveGrab
        {
            // Hidden but Bindable. The Grab and GrabContinuous methods are separate calls and are
            // not made when this is set here.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("LiveGrab", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.LiveGrab;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("LiveGrab", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.LiveGrab = value;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x99)]
        public virtual Matrox.ActiveMIL.DigUserFormatConstants Exposure1Format
        {
            // Exposure1Format and Exposure2Format share DigUserFormatConstants with UserInFormat
            // and UserOutFormat.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure1Format", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Exposure1Format;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure1Format", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Exposure1Format = value;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x9a)]
        public virtual Matrox.ActiveMIL.DigUserFormatConstants Exposure2Format
        {
            // This is independent of Exposure1Format.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure2Format", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Exposure2Format;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Exposure2Format", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Exposure2Format = value;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BindableAttribute(BindableSupport.Yes)]
        [DispIdAttribute(0x9c)]
        public virtual Int32 AutoExposure
        {
            // Hidden, Bindable and Int32. DispIds 0x96, 0x97 and 0x9b are not used by any member
            // of this class.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("AutoExposure", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.AutoExposure;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("AutoExposure", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.AutoExposure = value;
            }
        }

        /// <summary>
        /// Handlers are kept in private fields. Only the RaiseOn methods, called from the event
        /// multicaster, invoke them.
        /// </summary>
        private IDigitizerEvents_GrabLineEndEventHandler grabLineEndHandler;
        /// <summary>
        /// The custom add and remove accessors keep subscribers in grabLineEndHandler. Subscribing
        /// never contacts the control and works even while ocx is null.
        /// </summary>
        public event IDigitizerEvents_GrabLineEndEventHandler GrabLineEnd
        {
            add
            {
                // Delegate combination: adding the same handler twice puts it in the list twice,
                // so it then runs twice for each event.
                grabLineEndHandler += value;
            }
            remove
            {
                // Removal takes off the last matching occurrence only. Removing a handler that was
                // never added leaves the list unchanged, and removing the last one sets the field
                // back to null.
                grabLineEndHandler -= value;
            }
        }

        /// <summary>
        /// This holds the GrabLine subscribers. It is null until the first add.
        /// </summary>
        private IDigitizerEvents_GrabLineEventHandler grabLineHandler;
        public event IDigitizerEvents_GrabLineEventHandler GrabLine
        {
            add
            {
                grabLineHandler += value;
            }
            remove
            {
                grabLineHandler -= value;
            }
        }

        private IDigitizerEvents_UserBitChangedEventHandler userBitChangedHandler;
        /// <summary>
        /// Subscribing does not set the UserBitChangedEvent property. The two are independent in
        /// this class.
        /// </summary>
        public event IDigitizerEvents_UserBitChangedEventHandler UserBitChanged
        {
            add
            {
                userBitChangedHandler += value;
            }
            remove
            {
                userBitChangedHandler -= value;
            }
        }

        private IDigitizerEvents_ProcessModifiedImageEventHandler processModifiedImageHandler;
        /// <summary>
        /// This uses its own delegate type, so handlers receive the
        /// IDigitizerEvents_ProcessModifiedImageEvent argument that RaiseOnProcessModifiedImage
        /// passes.
        /// </summary>
        public event IDigitizerEvents_ProcessModifiedImageEventHandler ProcessModifiedImage
        {
            add
            {
                processModifiedImageHandler += value;
            }
            remove
            {
                processModifiedImageHandler -= value;
            }
        }

        /// <summary>
        /// This is a plain EventHandler, so subscribers get only EventArgs. The events above use
        /// their own delegate and argument types.
        /// </summary>
        private EventHandler cameraPresentHandler;
        public event EventHandler CameraPresent
        {
            add
            {
                cameraPresentHandler += value;
            }
            remove
            {
                cameraPresentHandler -= value;
            }
        }

        private EventHandler cameraLockHandler;
        /// <summary>
        /// The accessors touch only cameraLockHandler, never the CameraLockEvent property.
        /// </summary>
        public event EventHandler CameraLock
        {
            add
            {
                cameraLockHandler += value;
            }
            remove
            {
                cameraLockHandler -= value;
            }
        }

        private EventHandler serialPortDataHandler;
        /// <summary>
        /// The accessors touch only serialPortDataHandler, never the SerialPortDataEvent property
        /// or the SerialPort object.
        /// </summary>
        public event EventHandler SerialPortData
        {
            add
            {
                serialPortDataHandler += value;
            }
            remove
            {
                serialPortDataHandler -= value;
            }
        }

        private IDigitizerEvents_MoveLensEventHandler moveLensHandler;
        /// <summary>
        /// This uses its own delegate type. RaiseOnMoveLens passes the
        /// IDigitizerEvents_MoveLensEvent argument on unchanged.
        /// </summary>
        public event IDigitizerEvents_MoveLensEventHandler MoveLens
        {
            add
            {
                moveLensHandler += value;
            }
            remove
            {
                moveLensHandler -= value;
            }
        }

        private EventHandler fieldStartEvenHandler;
        /// <summary>
        /// The FieldStart events, plain, odd and even, each keep their own handler field.
        /// Subscribing to one never subscribes to the others.
        /// </summary>
        public event EventHandler FieldStartEven
        {
            add
            {
                fieldStartEvenHandler += value;
            }
            remove
            {
                fieldStartEvenHandler -= value;
            }
        }

        private EventHandler fieldStartOddHandler;
        public event EventHandler FieldStartOdd
        {
            add
            {
                fieldStartOddHandler += value;
            }
            remove
            {
                fieldStartOddHandler -= value;
            }
        }

        private EventHandler fieldStartHandler;
        /// <summary>
        /// This event keeps its own handler list, apart from FieldStartOdd and FieldStartEven.
        /// </summary>
        public event EventHandler FieldStart
        {
            add
            {
                fieldStartHandler += value;
            }
            remove
            {
                fieldStartHandler -= value;
            }
        }

        private EventHandler frameStartHandler;
        /// <summary>
        /// The accessors never read or write the FrameStartEvent property.
        /// </summary>
        public event EventHandler FrameStart
        {
            add
            {
                frameStartHandler += value;
            }
            remove
            {
                frameStartHandler -= value;
            }
        }

        private EventHandler grabFieldEndEvenHandler;
        /// <summary>
        /// The even, odd and plain GrabFieldEnd events each have their own handler field and are
        /// raised by separate RaiseOn methods.
        /// </summary>
        public event EventHandler GrabFieldEndEven
        {
            add
            {
                grabFieldEndEvenHandler += value;
            }
            remove
            {
                grabFieldEndEvenHandler -= value;
            }
        }

        private EventHandler grabFieldEndOddHandler;
        public event EventHandler GrabFieldEndOdd
        {
            add
            {
                grabFieldEndOddHandler += value;
            }
            remove
            {
                grabFieldEndOddHandler -= value;
            }
        }

        private EventHandler grabFrameEndHandler;
        /// <summary>
        /// The handler list is separate from GrabFrameStart. A handler wanted on both must be added
        /// to each.
        /// </summary>
        public event EventHandler GrabFrameEnd
        {
            add
            {
                grabFrameEndHandler += value;
            }
            remove
            {
                grabFrameEndHandler -= value;
            }
        }

        private EventHandler grabFieldEndHandler;
        public event EventHandler GrabFieldEnd
        {
            add
            {
                grabFieldEndHandler += value;
            }
            remove
            {
                grabFieldEndHandler -= value;
            }
        }

        private EventHandler grabFrameStartHandler;
        /// <summary>
        /// The accessors never read or write the GrabFrameStartEvent property.
        /// </summary>
        public event EventHandler GrabFrameStart
        {
            add
            {
                grabFrameStartHandler += value;
            }
            remove
            {
                grabFrameStartHandler -= value;
            }
        }

        private EventHandler grabEndHandler;
        /// <summary>
        /// Separate from GrabStart. A handler added here receives only the RaiseOnGrabEnd calls.
        /// </summary>
        public event EventHandler GrabEnd
        {
            add
            {
                grabEndHandler += value;
            }
            remove
            {
                grabEndHandler -= value;
            }
        }

        private EventHandler grabStartHandler;
        /// <summary>
        /// This is the default event named by DefaultEventAttribute on the class. Its accessors
        /// store handlers like every other event here.
        /// </summary>
        public event EventHandler GrabStart
        {
            add
            {
                grabStartHandler += value;
            }
            remove
            {
                grabStartHandler -= value;
            }
        }

        /// <summary>
        /// This forwards to the control's own About dialog. It is also the target of the AboutBox
        /// delegate set in the constructor.
        /// </summary>
        public virtual void AboutBox()
        {
            // The About command registered in the constructor also reaches this check, so it
            // throws there too when ocx is null.
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.AboutBox();
        }

        /// <summary>
        /// This is the getter form of the indexed TriggerFormat member. hardwarePort selects the
        /// port whose format is read, and the result is returned as DigUserFormatConstants.
        /// </summary>
        public virtual Matrox.ActiveMIL.DigUserFormatConstants TriggerFormat(Matrox.ActiveMIL.DigSignalSourceConstants hardwarePort)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("TriggerFormat", AxHost.ActiveXInvokeKind.MethodInvoke);
            return ocx.TriggerFormat(hardwarePort);
        }

        /// <summary>
        /// Setter form of the indexed TriggerFormat property. It sets the format for hardwarePort
        /// to retval, and the overload above reads it.
        /// </summary>
        public virtual void TriggerFormat(Matrox.ActiveMIL.DigSignalSourceConstants hardwarePort, Matrox.ActiveMIL.DigUserFormatConstants retval)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("TriggerFormat", AxHost.ActiveXInvokeKind.MethodInvoke);
            // Both TriggerFormat overloads report a null ocx as MethodInvoke, not PropertyGet or
            // PropertySet, because they are exposed as methods.
            ocx.TriggerFormat(hardwarePort, retval);
        }

        /// <summary>
        /// This reads the flag for one line. lineNumber is forwarded unchecked, so any Int32,
        /// negative ones included, reaches the control.
        /// </summary>
        public virtual Boolean GrabLineEndEvent(Int32 lineNumber)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("GrabLineEndEvent", AxHost.ActiveXInvokeKind.MethodInvoke);
            return ocx.GrabLineEndEvent(lineNumber);
        }

        /// <summary>
        /// Setter form of the indexed GrabLineEndEvent property for one line number. It pairs with
        /// the getter overload above.
        /// </summary>
        public virtual void GrabLineEndEvent(Int32 lineNumber, Boolean retval)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("GrabLineEndEvent", AxHost.ActiveXInvokeKind.MethodInvoke);
            // The control holds this per-line flag. The GrabLineEnd event accessors neither read
            // nor set it.
            ocx.GrabLineEndEvent(lineNumber, retval);
        }

        /// <summary>
        /// This is the getter for the per-line GrabLine flag. lineNumber is forwarded unchecked.
        /// </summary>
        public virtual Boolean GrabLineEvent(Int32 lineNumber)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("GrabLineEvent", AxHost.ActiveXInvokeKind.MethodInvoke);
            return ocx.GrabLineEvent(lineNumber);
        }

        /// <summary>
        /// Setter form of the indexed GrabLineEvent property for one line number. It pairs with the
        /// getter overload above.
        /// </summary>
        public virtual void GrabLineEvent(Int32 lineNumber, Boolean retval)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("GrabLineEvent", AxHost.ActiveXInvokeKind.MethodInvoke);
            // The GrabLine event accessors do not touch this flag, so subscribing and enabling a
            // line are separate steps.
            ocx.GrabLineEvent(lineNumber, retval);
        }

        /// <summary>
        /// This stops the current grab through the control. It throws like every other member if
        /// ocx is null.
        /// </summary>
        public virtual void GrabAbort()
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("GrabAbort", AxHost.ActiveXInvokeKind.MethodInvoke);
            // This is a direct call with no wait added on this side. GrabWait is a separate
            // method.
            ocx.GrabAbort();
        }

        /// <summary>
        /// Asks the control whether propertyName may be set in its current state, for example
        /// during a grab. The name is passed as a plain string, so a misspelling is not caught at
        /// compile time.
        /// </summary>
        public virtual Boolean CanChangePropertyNow(String propertyName)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("CanChangePropertyNow", AxHost.ActiveXInvokeKind.MethodInvoke);
            // propertyName is forwarded as is, null included, and the Boolean answer comes from
            // the control.
            return ocx.CanChangePropertyNow(propertyName);
        }

        /// <summary>
        /// valueNames and values are passed by ref so the control can fill them in. Callers read
        /// them after the call, and the returned Int32 comes from the control.
        /// </summary>
        public virtual Int32 EnumeratePropertyValues(String propertyName, ref Object valueNames, ref Object values)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("EnumeratePropertyValues", AxHost.ActiveXInvokeKind.MethodInvoke);
            // The two ref arguments are typed as Object, so callers must cast what the control
            // puts there. No type information is added here.
            return ocx.EnumeratePropertyValues(propertyName, ref valueNames, ref values);
        }

        /// <summary>
        /// The Ctl prefix keeps this apart from AxHost's own ShowPropertyPages. CtlFocus likewise
        /// sits beside Control.Focus.
        /// </summary>
        public virtual void CtlShowPropertyPages()
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("CtlShowPropertyPages", AxHost.ActiveXInvokeKind.MethodInvoke);
            // Reflection is used so that Type.Missing can be passed for the String caption
            // parameter. A direct call cannot pass Type.Missing there, so the control applies its
            // own default caption.
            object[] aobjParameters = new object[4];
            // Defaults for the parameterless form are all pages, the control's own caption, a
            // parent window handle of 0 and reserved set to true.
            aobjParameters[0] = Matrox.ActiveMIL.DigPropertyPagesConstants.digAllPropertyPages;
            aobjParameters[1] = Type.Missing;
            // The literal 0 is an Int32, which matches the hWndParent parameter type that
            // reflection has to bind to.
            aobjParameters[2] = 0;
            // reserved is the last of the four slots, and the array order must follow the
            // parameter order of ShowPropertyPages.
            aobjParameters[3] = true;
            // The lookup uses the interface type, not ocx.GetType(), so the method is found on
            // IDigitizerControl whatever runtime type ocx has.
            Type oType = typeof(Matrox.ActiveMIL.IDigitizerControl);
            // This looks the method up by name. If ShowPropertyPages is renamed or overloaded on
            // the interface, GetMethod returns null or throws an ambiguous-match error.
            MethodInfo oMethodInfo = oType.GetMethod("ShowPropertyPages");
            // Exceptions thrown by the control arrive wrapped in TargetInvocationException, unlike
            // the direct call in the other overload.
            oMethodInfo.Invoke(ocx, aobjParameters);
        }

        public virtual void CtlShowPropertyPages(Matrox.ActiveMIL.DigPropertyPagesConstants pages, String caption, Int32 hWndParent, Boolean reserved)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("CtlShowPropertyPages", AxHost.ActiveXInvokeKind.MethodInvoke);
            // All four arguments are passed directly. Any of them, caption included, goes through
            // as given with no defaulting here.
            ocx.ShowPropertyPages(pages, caption, hWndParent, reserved);
        }

        /// <summary>
        /// A parameterless convenience overload. It forwards to the same ocx.Focus as the
        /// four-argument form.
        /// </summary>
        public virtual Int32 CtlFocus()
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("CtlFocus", AxHost.ActiveXInvokeKind.MethodInvoke);
            // The parameterless form uses the high-pass filter mode with autoGrab, subsample and
            // filter all set to true. The value returned is the control's own result.
            return ocx.Focus(Matrox.ActiveMIL.DigFocusModeConstants.DigHighPassFilter, true, true, true);
        }

        public virtual Int32 CtlFocus(Matrox.ActiveMIL.DigFocusModeConstants processingMode, Boolean autoGrab, Boolean subsample, Boolean filter)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("CtlFocus", AxHost.ActiveXInvokeKind.MethodInvoke);
            // The four arguments and the Int32 result pass through unchanged.
            return ocx.Focus(processingMode, autoGrab, subsample, filter);
        }

        /// <summary>
        /// This forwards to the same ocx.SendTrigger as the overload below, with one fixed trigger
        /// type.
        /// </summary>
        public virtual void SendTrigger()
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("SendTrigger", AxHost.ActiveXInvokeKind.MethodInvoke);
            // The parameterless form sends a level-type software trigger.
            ocx.SendTrigger(Matrox.ActiveMIL.DigSoftwareTriggerTypeConstants.DigTriggerLevel);
        }

        public virtual void SendTrigger(Matrox.ActiveMIL.DigSoftwareTriggerTypeConstants softwareTriggerType)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("SendTrigger", AxHost.ActiveXInvokeKind.MethodInvoke);
            // The enum is passed as is, so a cast integer the enum does not define still reaches
            // the control.
            ocx.SendTrigger(softwareTriggerType);
        }

        /// <summary>
        /// This forwards to the same ocx.Modified as the overload below.
        /// </summary>
        public virtual void Modified()
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("Modified", AxHost.ActiveXInvokeKind.MethodInvoke);
            // The parameterless form passes one fixed modification type. Use the other overload to
            // pass a different one.
            ocx.Modified(268435456);
        }

        public virtual void Modified(Int32 modificationType)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("Modified", AxHost.ActiveXInvokeKind.MethodInvoke);
            // modificationType is forwarded unchecked as any Int32.
            ocx.Modified(modificationType);
        }

        /// <summary>
        /// Free and Allocate are plain forwards. No allocation state is tracked or checked before
        /// either call, so calling Free twice makes two calls to the control.
        /// </summary>
        public virtual void Free()
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("Free", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.Free();
        }

        /// <summary>
        /// Nothing here checks IsAllocated first. Whether a repeated Allocate is allowed is left to
        /// the control.
        /// </summary>
        public virtual void Allocate()
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("Allocate", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.Allocate();
        }

        /// <summary>
        /// The result type depends on paramToInquire, so callers must cast it.
        /// </summary>
        public virtual Object Inquire(Matrox.ActiveMIL.DigInquireAndControlConstants paramToInquire)
        {
            // The returned Object is whatever the control hands back for paramToInquire. No
            // conversion is done here.
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("Inquire", AxHost.ActiveXInvokeKind.MethodInvoke);
            return ocx.Inquire(paramToInquire);
        }

        /// <summary>
        /// This is a direct forward with no arguments. Nothing on this side changes state before or
        /// after the call.
        /// </summary>
        public virtual void Halt()
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("Halt", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.Halt();
        }

        /// <summary>
        /// flag selects what the control waits for. The call returns when the control returns.
        /// </summary>
        public virtual void GrabWait(Matrox.ActiveMIL.DigGrabWaitConstants flag)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("GrabWait", AxHost.ActiveXInvokeKind.MethodInvoke);
            // flag is forwarded as given, and this thread is held for as long as the control's
            // call takes.
            ocx.GrabWait(flag);
        }

        /// <summary>
        /// This starts no thread, timer or loop on this side. The call only asks the control to
        /// grab continuously.
        /// </summary>
        public virtual void GrabContinuous()
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("GrabContinuous", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.GrabContinuous();
        }

        /// <summary>
        /// This makes a single forward to the control's Grab. Grab events come back through the
        /// sink set up in CreateSink.
        /// </summary>
        public virtual void Grab()
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("Grab", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.Grab();
        }

        /// <summary>
        /// value is passed as Object, and its expected type depends on controlType.
        /// </summary>
        public virtual void Control(Matrox.ActiveMIL.DigInquireAndControlConstants controlType, Object value)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("Control", AxHost.ActiveXInvokeKind.MethodInvoke);
            // controlType and value are forwarded together unchanged, so a value whose type does
            // not match controlType fails only inside the control.
            ocx.Control(controlType, value);
        }

        /// <summary>
        /// This is the getter form. It returns the String the control reports.
        /// </summary>
        public virtual String Name_Deprecated()
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("Name_Deprecated", AxHost.ActiveXInvokeKind.MethodInvoke);
            return ocx.Name_Deprecated();
        }

        /// <summary>
        /// Setter form of Name_Deprecated. The getter is the overload above.
        /// </summary>
        public virtual void Name_Deprecated(String retval)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("Name_Deprecated", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.Name_Deprecated(retval);
        }

        /// <summary>
        /// AxHost calls this to connect the control's events. ocx is passed as the event source, so
        /// a connection can only be made once AttachInterfaces has set ocx.
        /// </summary>
        override protected void CreateSink()
        {
            // The bare catch also swallows a failure in the multicaster constructor, leaving
            // eventMulticaster as it was and cookie unset.
            try
            {
                // The multicaster has to exist before the cookie is built, because constructing
                // the cookie connects this object to the control's IDigitizerEvents connection
                // point.
                eventMulticaster = new AxMDigitizerEventMulticaster(this);
                // If connecting fails, the exception is swallowed and no hardware event reaches
                // the RaiseOn methods. Properties and methods still work through ocx.
                cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(Matrox.ActiveMIL.IDigitizerEvents));
            }
            catch
            {
            }
        }

        /// <summary>
        /// AxHost calls this when the event connection is torn down. Only the cookie is
        /// disconnected, and eventMulticaster is left as it was.
        /// </summary>
        override protected void DetachSink()
        {
            try
            {
                // If CreateSink failed, cookie is still null. The resulting exception is swallowed
                // like any other disconnect failure, so tearing down the control never throws from
                // here.
                cookie.Disconnect();
            }
            catch
            {
            }
        }

        /// <summary>
        /// base.SetVisibleCore is passed as a delegate, so the helper can call the base behaviour
        /// itself.
        /// </summary>
        protected override void SetVisibleCore(bool value) { AxHostSupport.SetVisibleCore(this, value, base.SetVisibleCore); }

        /// <summary>
        /// The helper's Boolean is returned unchanged, and base.ProcessMnemonic is passed so that
        /// the helper can fall back to it.
        /// </summary>
        protected override bool ProcessMnemonic(char charCode) { return AxHostSupport.ProcessMnemonic(this, charCode, base.ProcessMnemonic); }

        /// <summary>
        /// AxHost calls this once the COM object exists. It is the only place in this class that
        /// assigns ocx.
        /// </summary>
        override protected void AttachInterfaces()
        {
            try
            {
                // A failed cast is swallowed here, so ocx stays null. Every property and method
                // then throws InvalidActiveXStateException naming itself, rather than this call
                // throwing a cast error.
                ocx = (Matrox.ActiveMIL.IDigitizerControl)GetOcx();
            }
            catch
            {
            }
        }

        /// <summary>
        /// With no subscribers this does nothing. sender and e are passed on unchanged from the
        /// multicaster.
        /// </summary>
        internal void RaiseOnGrabLineEnd(object sender, IDigitizerEvents_GrabLineEndEvent e)
        {
            if (grabLineEndHandler != null)
                grabLineEndHandler(sender, e);
        }

        /// <summary>
        /// If a handler throws, later handlers in the invocation list do not run, and the exception
        /// propagates to whoever called this method.
        /// </summary>
        internal void RaiseOnGrabLine(object sender, IDigitizerEvents_GrabLineEvent e)
        {
            if (grabLineHandler != null)
                grabLineHandler(sender, e);
        }

        /// <summary>
        /// e carries the UserBitChanged data built by the caller and is not inspected here.
        /// </summary>
        internal void RaiseOnUserBitChanged(object sender, IDigitizerEvents_UserBitChangedEvent e)
        {
            if (userBitChangedHandler != null)
                userBitChangedHandler(sender, e);
        }

        /// <summary>
        /// sender and e pass through untouched. Handlers see exactly what the caller supplied.
        /// </summary>
        internal void RaiseOnProcessModifiedImage(object sender, IDigitizerEvents_ProcessModifiedImageEvent e)
        {
            if (processModifiedImageHandler != null)
                processModifiedImageHandler(sender, e);
        }

        /// <summary>
        /// This invokes every CameraPresent subscriber in the order they were added.
        /// </summary>
        internal void RaiseOnCameraPresent(object sender, EventArgs e)
        {
            if (cameraPresentHandler != null)
                cameraPresentHandler(sender, e);
        }

        /// <summary>
        /// This invokes every CameraLock subscriber in the order they were added.
        /// </summary>
        internal void RaiseOnCameraLock(object sender, EventArgs e)
        {
            if (cameraLockHandler != null)
                cameraLockHandler(sender, e);
        }

        /// <summary>
        /// The CameraPresent, CameraLock and SerialPortData raisers all take plain EventArgs and
        /// only forward it.
        /// </summary>
        internal void RaiseOnSerialPortData(object sender, EventArgs e)
        {
            if (serialPortDataHandler != null)
                serialPortDataHandler(sender, e);
        }

        /// <summary>
        /// The MoveLens argument is forwarded unchanged to each subscriber.
        /// </summary>
        internal void RaiseOnMoveLens(object sender, IDigitizerEvents_MoveLensEvent e)
        {
            if (moveLensHandler != null)
                moveLensHandler(sender, e);
        }

        /// <summary>
        /// This runs only the handlers added to FieldStartEven, not those added to FieldStart or
        /// FieldStartOdd.
        /// </summary>
        internal void RaiseOnFieldStartEven(object sender, EventArgs e)
        {
            if (fieldStartEvenHandler != null)
                fieldStartEvenHandler(sender, e);
        }

        /// <summary>
        /// This runs only the handlers added to FieldStartOdd.
        /// </summary>
        internal void RaiseOnFieldStartOdd(object sender, EventArgs e)
        {
            if (fieldStartOddHandler != null)
                fieldStartOddHandler(sender, e);
        }

        /// <summary>
        /// This runs only the handlers added to FieldStart, separate from the odd and even lists.
        /// </summary>
        internal void RaiseOnFieldStart(object sender, EventArgs e)
        {
            if (fieldStartHandler != null)
                fieldStartHandler(sender, e);
        }

        /// <summary>
        /// This invokes the FrameStart handlers on whatever thread calls this method. No
        /// marshalling to the UI thread happens here.
        /// </summary>
        internal void RaiseOnFrameStart(object sender, EventArgs e)
        {
            if (frameStartHandler != null)
                frameStartHandler(sender, e);
        }

        /// <summary>
        /// This runs only the GrabFieldEndEven handlers.
        /// </summary>
        internal void RaiseOnGrabFieldEndEven(object sender, EventArgs e)
        {
            if (grabFieldEndEvenHandler != null)
                grabFieldEndEvenHandler(sender, e);
        }

        /// <summary>
        /// This runs only the GrabFieldEndOdd handlers.
        /// </summary>
        internal void RaiseOnGrabFieldEndOdd(object sender, EventArgs e)
        {
            if (grabFieldEndOddHandler != null)
                grabFieldEndOddHandler(sender, e);
        }

        /// <summary>
        /// The GrabFrameEnd handlers run in the order they were added, and a handler added twice
        /// runs twice.
        /// </summary>
        internal void RaiseOnGrabFrameEnd(object sender, EventArgs e)
        {
            if (grabFrameEndHandler != null)
                grabFrameEndHandler(sender, e);
        }

        /// <summary>
        /// This runs only the GrabFieldEnd handlers, not the odd or even lists.
        /// </summary>
        internal void RaiseOnGrabFieldEnd(object sender, EventArgs e)
        {
            if (grabFieldEndHandler != null)
                grabFieldEndHandler(sender, e);
        }

        /// <summary>
        /// This invokes the GrabFrameStart handlers. The GrabFrameStartEvent property is not
        /// consulted.
        /// </summary>
        internal void RaiseOnGrabFrameStart(object sender, EventArgs e)
        {
            if (grabFrameStartHandler != null)
                grabFrameStartHandler(sender, e);
        }

        /// <summary>
        /// This invokes the GrabEnd handlers. The GrabEndEvent property is not consulted.
        /// </summary>
        internal void RaiseOnGrabEnd(object sender, EventArgs e)
        {
            if (grabEndHandler != null)
                grabEndHandler(sender, e);
        }

        /// <summary>
        /// This raises the class's default event. GrabStartEvent is not read here, so the handlers
        /// run whenever this method is called.
        /// </summary>
        internal void RaiseOnGrabStart(object sender, EventArgs e)
        {
            if (grabStartHandler != null)
                grabStartHandler(sender, e);
        }
    }
}
