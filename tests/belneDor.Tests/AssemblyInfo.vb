' The connectors share one data folder and Shared state: tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
