' The tests share one player window, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
