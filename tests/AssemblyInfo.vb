' One form at a time: the tests share the screen and the ports.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
