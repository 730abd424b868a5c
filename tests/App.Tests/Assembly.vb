' Forms share Mono's one window system, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
