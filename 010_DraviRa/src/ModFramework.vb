Module ModFramework

End Module
