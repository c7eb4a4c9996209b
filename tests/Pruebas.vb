' Tests of the program's jobs, through its own classes and forms. One short test a job.
