' WinForms and Modals are process-wide: tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
