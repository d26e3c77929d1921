// The tests share the program's static state (Settings.Default, App.Config, App.Log) and the SNMP
// ports, so they run one at a time.
[assembly: Xunit.CollectionBehavior(DisableTestParallelization = true)]
