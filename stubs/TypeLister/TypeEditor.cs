// Stand-in for the TypeLister assembly: TypeEnumerator lists the types a designer can reach (its
// ITypeDiscoveryService, else every assembly loaded), and TypeEditor lets a property grid pick one of them,
// limited to the types that derive from or implement a type in _filter.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing.Design;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using System.Windows.Forms.Design;

namespace TypeLister
{
    public class TypeEnumerator
    {
        private readonly IServiceProvider _provider;
        public TypeEnumerator(IServiceProvider provider) { _provider = provider; }

        public IEnumerable<Type> Types
        {
            get
            {
                if (_provider?.GetService(typeof(ITypeDiscoveryService)) is ITypeDiscoveryService discovery)
                    return discovery.GetTypes(typeof(object), false).Cast<Type>().ToList();
                return AppDomain.CurrentDomain.GetAssemblies().Where(a => !a.IsDynamic).SelectMany(Exported).ToList();
            }
        }

        private static IEnumerable<Type> Exported(Assembly a)
        {
            try { return a.GetExportedTypes(); }
            catch (Exception ex) when (ex is ReflectionTypeLoadException || ex is NotSupportedException || ex is TypeLoadException) { return Type.EmptyTypes; }
        }
    }

    public class TypeEditor : UITypeEditor
    {
        protected Type[] _filter = Type.EmptyTypes;

        public override UITypeEditorEditStyle GetEditStyle(ITypeDescriptorContext context) => UITypeEditorEditStyle.DropDown;

        public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value)
        {
            if (!(provider?.GetService(typeof(IWindowsFormsEditorService)) is IWindowsFormsEditorService service)) return value;
            var list = new ListBox { BorderStyle = BorderStyle.None, Height = 200, Sorted = true, DisplayMember = "FullName" };
            foreach (var t in new TypeEnumerator(provider).Types.Where(t => _filter.Length == 0 || _filter.Any(f => f.IsAssignableFrom(t))))
                list.Items.Add(t);
            list.SelectedItem = value;
            list.Click += (s, e) => service.CloseDropDown();
            service.DropDownControl(list);
            return list.SelectedItem ?? value;
        }
    }
}
