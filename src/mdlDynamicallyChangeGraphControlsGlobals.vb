Module mdlDynamicallyChangeGraphControlsGlobals
    ''' <summary>
    ''' Public module fields are shared across the program; counters start at 1.
    ''' </summary>
    Public gintGraphCounter As Integer = 1 ' Initialize to 1 ' Used to determine if data has been changed, dynamically, in the PerfMon DB Tables
    Public GaugeContainerNumber As Integer = 1
    Public GaugeContainerNumberLimit As Integer = 9

End Module
