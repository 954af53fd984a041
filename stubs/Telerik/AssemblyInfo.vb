' Stand-in for Telerik's WPF controls: the XML namespace the XAML views use
' (xmlns:telerik="http://schemas.telerik.com/2008/xaml/presentation") mapped to this assembly's namespaces.

<Assembly: System.Windows.Markup.XmlnsDefinition("http://schemas.telerik.com/2008/xaml/presentation", "Telerik.Windows.Controls")>
<Assembly: System.Windows.Markup.XmlnsDefinition("http://schemas.telerik.com/2008/xaml/presentation", "Telerik.Windows.Controls.GridView")>
<Assembly: System.Windows.Markup.XmlnsDefinition("http://schemas.telerik.com/2008/xaml/presentation", "Telerik.Windows.Data")>
<Assembly: System.Windows.Markup.XmlnsPrefix("http://schemas.telerik.com/2008/xaml/presentation", "telerik")>
