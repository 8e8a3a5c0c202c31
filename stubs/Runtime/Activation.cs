// Stand-in for the imaging runtime: what COM and the ActiveX container do on Windows. Mono has no
// COM, so each AxHost control on a form gets its component from this assembly, found by CLSID.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Resources;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace ImagingRuntime
{
    public static class Activation
    {
        const BindingFlags InstanceMembers = BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance;

        /// <summary>Gives every AxHost control of the form its stand-in component, then applies the
        /// controls' persisted properties (string resources named ControlName.Property).</summary>
        public static void Activate(Form form)
        {
            var hosts = new List<AxHost>();
            foreach (var host in AllControls(form).OfType<AxHost>())
            {
                var clsid = new Guid(host.GetType().GetCustomAttribute<AxHost.ClsidAttribute>().Value);
                var type = typeof(Activation).Assembly.GetTypes().First(t => t.GUID == clsid && t.IsDefined(typeof(GuidAttribute), false));
                hosts.Add(host);
                var component = (StandInComponent)Activator.CreateInstance(type);
                typeof(AxHost).GetField("instance", InstanceMembers).SetValue(host, component);
                typeof(AxHost).GetMethod("AttachInterfaces", InstanceMembers).Invoke(host, null);
                var multicaster = host.GetType().Assembly.GetType(host.GetType().FullName + "EventMulticaster");
                if (multicaster != null)
                    component.Sink = Activator.CreateInstance(multicaster, host);
                component.Site(host);
            }
            var resources = new ResourceManager(form.GetType()).GetResourceSet(CultureInfo.InvariantCulture, true, true);
            if (resources != null)
                foreach (DictionaryEntry entry in resources)
                {
                    var key = (string)entry.Key;
                    var host = hosts.FirstOrDefault(h => key.StartsWith(h.Name + ".", StringComparison.Ordinal));
                    if (host != null && entry.Value is string value)
                        Unwrap(host).SetProperty(key.Substring(host.Name.Length + 1), value);
                }
            foreach (var host in hosts)
                Unwrap(host).Activated();
            // AxHost.Dispose releases its instance as a COM object, which a stand-in is not.
            form.FormClosed += (sender, e) => hosts.ForEach(host => typeof(AxHost).GetField("instance", InstanceMembers).SetValue(host, null));
            typeof(AxHost).GetField("runningOnWindows", BindingFlags.NonPublic | BindingFlags.Static).SetValue(null, true);
        }

        static IEnumerable<Control> AllControls(Control parent)
        {
            foreach (Control child in parent.Controls)
            {
                yield return child;
                foreach (var grandChild in AllControls(child))
                    yield return grandChild;
            }
        }

        /// <summary>The images of an array argument (wrappers, names or images; Nothing stays null).</summary>
        public static ImageBuffer[] UnwrapImages(object array) =>
            ((IEnumerable)array).Cast<object>().Select(i => (ImageBuffer)Unwrap(i)).ToArray();

        /// <summary>The component behind an argument: a wrapper's component, a named control's component,
        /// or the argument itself.</summary>
        public static StandInComponent Unwrap(object value)
        {
            if (value is AxHost host)
                return typeof(AxHost).GetField("instance", InstanceMembers).GetValue(host) as StandInComponent;
            if (value is string name)
                return StandInComponent.Named(name);
            return value as StandInComponent;
        }
    }

    /// <summary>Base of every stand-in component: its control, its event sink and its name.</summary>
    public abstract class StandInComponent
    {
        static readonly Dictionary<string, StandInComponent> named = new Dictionary<string, StandInComponent>();

        public AxHost Host { get; private set; }
        public object Sink { get; set; }

        public static StandInComponent Named(string name)
        {
            lock (named)
            {
                StandInComponent component;
                if (!named.TryGetValue(name, out component))
                    throw new ArgumentException("No imaging control is named " + name + ".");
                return component;
            }
        }

        internal void Site(AxHost control)
        {
            Host = control;
            lock (named)
                named[control.Name] = this;
            Sited();
        }

        protected virtual void Sited() { }

        /// <summary>Called once the persisted properties of every control are set.</summary>
        protected internal virtual void Activated() { }

        /// <summary>Sets a persisted property: enums by name, numbers invariant, objects by control name.</summary>
        internal void SetProperty(string name, string value)
        {
            var property = GetType().GetProperty(name) ?? GetType().GetInterfaces()
                .Select(i => i.GetProperty(name)).FirstOrDefault(p => p != null);
            if (property == null)
                throw new ArgumentException(GetType().Name + " has no property " + name + ".");
            var type = property.PropertyType;
            object converted = type == typeof(object) ? Activation.Unwrap(value)
                : type.IsEnum ? Enum.Parse(type, value)
                : Convert.ChangeType(value, type, CultureInfo.InvariantCulture);
            property.SetValue(this, converted, null);
        }

        /// <summary>Runs an action on the control's thread without waiting for it.</summary>
        protected void Post(Control target, Action action)
        {
            if (target.IsHandleCreated && target.InvokeRequired)
                target.BeginInvoke(action);
            else
                action();
        }
    }
}
