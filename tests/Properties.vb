' The program keeps its state in Module1 and in one main window: tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
