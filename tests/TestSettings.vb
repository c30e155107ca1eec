' The program keeps shared state (its main window, its shared rich text boxes and settings), so the
' tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
