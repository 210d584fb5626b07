' Forms and the loaded project are shared state, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
