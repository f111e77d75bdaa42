' Die Fenster, My.Forms und der Geräte-Stand-in sind prozessweit: Tests laufen nacheinander.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
