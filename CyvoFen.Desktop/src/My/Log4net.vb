' log4net reads its configuration from the program's .config file.
<Assembly: log4net.Config.XmlConfigurator()>
