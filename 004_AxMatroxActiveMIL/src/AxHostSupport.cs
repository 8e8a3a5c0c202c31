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

        delegate void ControlWndProc(Control control, ref Message m);

        static readonly bool onMono = Type.GetType("Mono.Runtime") != null;
        static readonly Action<Control, bool> controlSetVisibleCore = NonVirtual<Action<Control, bool>>("SetVisibleCore", typeof(bool));
        static readonly ControlWndProc controlWndProc = NonVirtual<ControlWndProc>("WndProc", typeof(Message).MakeByRefType());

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

        /// <summary>Mono's AxHost.PropsValid is not implemented; there the properties are valid once
        /// the control exists.</summary>
        public static bool PropsValid(Func<bool> axHostPropsValid) => onMono || axHostPropsValid();

        /// <summary>A call of Control's own implementation of a virtual method.</summary>
        static T NonVirtual<T>(string name, Type parameter) where T : class
        {
            var target = typeof(Control).GetMethod(name, BindingFlags.NonPublic | BindingFlags.Instance, null, new[] { parameter }, null);
            var method = new DynamicMethod("Control" + name, null, new[] { typeof(Control), parameter }, typeof(Control), true);
            var il = method.GetILGenerator();
            il.Emit(OpCodes.Ldarg_0);
            il.Emit(OpCodes.Ldarg_1);
            il.Emit(OpCodes.Call, target);
            il.Emit(OpCodes.Ret);
            return method.CreateDelegate(typeof(T)) as T;
        }
    }
}
