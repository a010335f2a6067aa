Imports Xunit

' The parts keep their data in module globals and open WinForms windows: run the tests one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
