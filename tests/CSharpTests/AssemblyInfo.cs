// The forms share one display and one message loop: run the tests one at a time.
[assembly: Xunit.CollectionBehavior(DisableTestParallelization = true)]
