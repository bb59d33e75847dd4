// log4net reads its settings from the log4net section of ReportService.exe.config and watches
// the file for changes.
[assembly: log4net.Config.XmlConfigurator(Watch = true)]
