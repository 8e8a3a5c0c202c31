/*
 * Wraps the image ActiveX control for Windows Forms. AxHost creates it from the CLSID passed to
 * the constructor, AttachInterfaces casts it to IImage and keeps it in ocx, and every wrapped
 * property and method forwards to ocx. Before that cast succeeds, or if it fails, ocx is null and
 * each member throws AxHost.InvalidActiveXStateException with its own wrapper name and whether it
 * was a get, a set or a call. Values pass through unconverted in both directions, and nothing is
 * cached, so each get asks the control again. SetVisibleCore and ProcessMnemonic go through
 * AxHostSupport.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace AxMatrox.ActiveMIL
{
    // Windows Forms host for the image control (IImage); Location is CtlLocation.
    [AxHost.ClsidAttribute("{a2bb6408-9287-4600-b529-e0c2845cc156}")]
    [DesignTimeVisibleAttribute(true)]
    public class AxMImage : AxHost
    {
        /// <summary>
        /// The control as IImage; it is assigned only in AttachInterfaces and never cleared in this
        /// class.
        /// </summary>
        private Matrox.ActiveMIL.IImage ocx = null;

        /// <summary>
        /// The string is the same CLSID as in the ClsidAttribute above; AxHost uses it to create
        /// the control.
        /// </summary>
        public AxMImage() : base("a2bb6408-9287-4600-b529-e0c2845cc156")
        {
        }

        /// <summary>
        /// Hidden from the property grid and from designer serialization, as are all fifteen
        /// properties here, so generated form code neither reads nor writes them; their DispIds run
        /// from 0x1 to 0xf in declaration order.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x1)]
        public virtual Int32 SizeX
        {
            get
            {
                // Example: if GetOcx threw in AttachInterfaces, reading SizeX throws
                // InvalidActiveXStateException("SizeX", PropertyGet) here instead of a
                // NullReferenceException.
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SizeX", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.SizeX;
            }
            set
            {
                // The setter checks separately and reports PropertySet, so the exception tells a
                // failed write from a failed read.
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SizeX", AxHost.ActiveXInvokeKind.PropertySet);
                // Passed to the control as given; any range rule for the value belongs to the
                // control and is not checked here.
                ocx.SizeX = value;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x2)]
        public virtual Int32 SizeY
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SizeY", AxHost.ActiveXInvokeKind.PropertyGet);
                // SizeY mirrors SizeX, with its own DispId 0x2 and its own name in the exception.
                return ocx.SizeY;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SizeY", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.SizeY = value;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x3)]
        public virtual Int32 NumberOfBands
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("NumberOfBands", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.NumberOfBands;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("NumberOfBands", AxHost.ActiveXInvokeKind.PropertySet);
                // No relation between SizeX, SizeY, NumberOfBands and DataDepth is enforced here;
                // each set is a separate call on the control.
                ocx.NumberOfBands = value;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x4)]
        public virtual Int32 DataDepth
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("DataDepth", AxHost.ActiveXInvokeKind.PropertyGet);
                // DataDepth is an Int32 like the sizes; whatever the control returns is given back
                // without conversion.
                return ocx.DataDepth;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("DataDepth", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.DataDepth = value;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x5)]
        public virtual Matrox.ActiveMIL.ImDataTypeConstants DataType
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("DataType", AxHost.ActiveXInvokeKind.PropertyGet);
                // An ImDataTypeConstants value in both directions; the enum is passed with no cast
                // or validation.
                return ocx.DataType;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("DataType", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.DataType = value;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x6)]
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
                // Format is a string handed over unchanged, and null is not screened out before
                // the set.
                ocx.Format = value;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x7)]
        public virtual Boolean CanGrab
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("CanGrab", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.CanGrab;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("CanGrab", AxHost.ActiveXInvokeKind.PropertySet);
                // CanGrab, CanDisplay and CanProcess are three independent booleans; each setter
                // makes one call and touches none of the others.
                ocx.CanGrab = value;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x8)]
        public virtual Boolean CanDisplay
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("CanDisplay", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.CanDisplay;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("CanDisplay", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.CanDisplay = value;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x9)]
        public virtual Boolean CanProcess
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("CanProcess", AxHost.ActiveXInvokeKind.PropertyGet);
                // Each read asks the control again; a value set just before is not stored in this
                // wrapper.
                return ocx.CanProcess;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("CanProcess", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.CanProcess = value;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0xa)]
        public virtual Matrox.ActiveMIL.ImLocationConstants CtlLocation
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("CtlLocation", AxHost.ActiveXInvokeKind.PropertyGet);
                // Control already has a Location of type Point, so the control's own Location is
                // reached through CtlLocation; the exception names CtlLocation, the wrapper's
                // name.
                return ocx.Location;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("CtlLocation", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Location = value;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0xb)]
        public virtual Matrox.ActiveMIL.ImCompressionTypeConstants CompressionType
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("CompressionType", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.CompressionType;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("CompressionType", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.CompressionType = value;
            }
        }

        /// <summary>
        /// IsAllocated, JPEGAlgorithm and JPEG2000Algorithm have getters only, so assigning them
        /// does not compile.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0xc)]
        public virtual Boolean IsAllocated
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("IsAllocated", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.IsAllocated;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0xd)]
        public virtual Matrox.ActiveMIL.JPEGAlgorithm JPEGAlgorithm
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("JPEGAlgorithm", AxHost.ActiveXInvokeKind.PropertyGet);
                // Returns the control's object for this property as it is; the wrapper adds no
                // null check on the result.
                return ocx.JPEGAlgorithm;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0xe)]
        public virtual Matrox.ActiveMIL.JPEG2000Algorithm JPEG2000Algorithm
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("JPEG2000Algorithm", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.JPEG2000Algorithm;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0xf)]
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
                // Read and written as a string, with no check that it names anything.
                ocx.CalibrationName = value;
            }
        }

        /// <summary>
        /// Methods carry no DispIdAttribute and report MethodInvoke in their exception.
        /// </summary>
        public virtual void Allocate()
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("Allocate", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.Allocate();
        }

        public virtual void Free()
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("Free", AxHost.ActiveXInvokeKind.MethodInvoke);
            // Free and Allocate are separate calls; the wrapper does not track allocation, and
            // IsAllocated asks the control.
            ocx.Free();
        }

        public virtual void Load(String fileName, Boolean allocate)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("Load", AxHost.ActiveXInvokeKind.MethodInvoke);
            // fileName and the allocate flag go to the control unchanged; no file or path check is
            // made here.
            ocx.Load(fileName, allocate);
        }

        public virtual void Clear()
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("Clear", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.Clear();
        }

        /// <summary>
        /// Both Copy overloads report "Copy" in the exception, so the message does not tell which
        /// one failed.
        /// </summary>
        public virtual void Copy(Object source)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("Copy", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.Copy(source);
        }

        public virtual void Copy(Object source, Matrox.ActiveMIL.ImBandConstants band)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("Copy", AxHost.ActiveXInvokeKind.MethodInvoke);
            // This overload adds an ImBandConstants value; the one-argument overload passes no
            // band at all.
            ocx.Copy(source, band);
        }

        public virtual Object FileInquire(String fileName, Matrox.ActiveMIL.ImParameterConstants parameter)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("FileInquire", AxHost.ActiveXInvokeKind.MethodInvoke);
            // The result is returned as Object without conversion; the file name and parameter
            // pass through unchanged.
            return ocx.FileInquire(fileName, parameter);
        }

        /// <summary>
        /// Routed through AxHostSupport: on Mono, Control's own SetVisibleCore runs; elsewhere,
        /// AxHost's runs.
        /// </summary>
        protected override void SetVisibleCore(bool value) { AxHostSupport.SetVisibleCore(this, value, base.SetVisibleCore); }

        /// <summary>
        /// Mnemonic keys take the same routing; this class overrides only these two of the members
        /// AxHostSupport routes.
        /// </summary>
        protected override bool ProcessMnemonic(char charCode) { return AxHostSupport.ProcessMnemonic(this, charCode, base.ProcessMnemonic); }

        /// <summary>
        /// Called by AxHost once the control is created; the cast throws InvalidCastException if
        /// the object does not implement IImage.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                // Any exception, from GetOcx or from the cast, is caught and dropped, so ocx stays
                // null and every wrapped member above throws InvalidActiveXStateException.
                ocx = (Matrox.ActiveMIL.IImage)GetOcx();
            }
            catch
            {
            }
        }
    }
}
