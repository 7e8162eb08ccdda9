' The studio's forms and module state are shared, and WinForms under Mono is not thread-safe:
' the test classes run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
