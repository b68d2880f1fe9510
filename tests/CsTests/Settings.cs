// The forms share one display and the modal dialogs one answerer: tests run one at a time.
[assembly: Xunit.CollectionBehavior(DisableTestParallelization = true)]
