[assembly: System.Reflection.AssemblyTitle("NCM.Database")]
[assembly: log4net.Config.XmlConfigurator(Watch = false)]
