using System;
using System.Reflection;
using System.Reflection.Emit;
using System.Windows.Forms;

namespace AxMatrox.ActiveMIL
{
    /// <summary>
    /// What the wrappers need of AxHost where Mono's AxHost has no implementation: there, the
    /// Control behaviour that AxHost overrides is called instead.
    /// </summary>
    public static class AxHostSupport
    {
        public delegate void WndProcHandler(ref Message m);
        public delegate bool PreProcessMessageHandler(ref Message msg);

        delegate void ControlWndProc(Control control, ref Message m);
        delegate bool ControlPreProcessMessage(Control control, ref Message msg);

        static readonly bool onMono = Type.GetType("Mono.Runtime") != null;
        static readonly Action<Control, bool> controlSetVisibleCore = NonVirtual<Action<Control, bool>>("SetVisibleCore", null, typeof(bool));
        static readonly ControlWndProc controlWndProc = NonVirtual<ControlWndProc>("WndProc", null, typeof(Message).MakeByRefType());
        static readonly ControlPreProcessMessage controlPreProcessMessage = NonVirtual<ControlPreProcessMessage>("PreProcessMessage", typeof(bool), typeof(Message).MakeByRefType());
        static readonly Func<Control, char, bool> controlIsInputChar = NonVirtual<Func<Control, char, bool>>("IsInputChar", typeof(bool), typeof(char));
        static readonly Func<Control, char, bool> controlProcessMnemonic = NonVirtual<Func<Control, char, bool>>("ProcessMnemonic", typeof(bool), typeof(char));

        public static void SetVisibleCore(Control control, bool value, Action<bool> axHostSetVisibleCore)
        {
            if (onMono)
                controlSetVisibleCore(control, value);
            else
                axHostSetVisibleCore(value);
        }

        /// <summary>Mono's AxHost hands every message to DefWndProc, so the control would never
        /// move or resize. Creation and focus loss stay there (Control would call AxHost's
        /// OnHandleCreated and OnLostFocus, which Mono does not implement), and so does painting,
        /// which is the contained windows' own.</summary>
        public static void WndProc(Control control, ref Message m, WndProcHandler axHostWndProc)
        {
            const int WM_CREATE = 0x0001, WM_KILLFOCUS = 0x0008, WM_PAINT = 0x000F, WM_ERASEBKGND = 0x0014;
            if (onMono && m.Msg != WM_CREATE && m.Msg != WM_KILLFOCUS && m.Msg != WM_PAINT && m.Msg != WM_ERASEBKGND)
                controlWndProc(control, ref m);
            else
                axHostWndProc(ref m);
        }

        /// <summary>Keys reach a focused control through these; Mono's AxHost does not implement them.</summary>
        public static bool PreProcessMessage(Control control, ref Message msg, PreProcessMessageHandler axHostPreProcessMessage) =>
            onMono ? controlPreProcessMessage(control, ref msg) : axHostPreProcessMessage(ref msg);

        public static bool IsInputChar(Control control, char charCode, Func<char, bool> axHostIsInputChar) =>
            onMono ? controlIsInputChar(control, charCode) : axHostIsInputChar(charCode);

        public static bool ProcessMnemonic(Control control, char charCode, Func<char, bool> axHostProcessMnemonic) =>
            onMono ? controlProcessMnemonic(control, charCode) : axHostProcessMnemonic(charCode);

        /// <summary>Mono's AxHost.PropsValid is not implemented; there the properties are valid once
        /// the control exists.</summary>
        public static bool PropsValid(Func<bool> axHostPropsValid) => onMono || axHostPropsValid();

        /// <summary>A call of Control's own implementation of a virtual method.</summary>
        static T NonVirtual<T>(string name, Type result, Type parameter) where T : class
        {
            var target = typeof(Control).GetMethod(name, BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance, null, new[] { parameter }, null);
            var method = new DynamicMethod("Control" + name, result, new[] { typeof(Control), parameter }, typeof(Control), true);
            var il = method.GetILGenerator();
            il.Emit(OpCodes.Ldarg_0);
            il.Emit(OpCodes.Ldarg_1);
            il.Emit(OpCodes.Call, target);
            il.Emit(OpCodes.Ret);
            return method.CreateDelegate(typeof(T)) as T;
        }
    }
}
