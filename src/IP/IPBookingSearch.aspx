This is a marker file for the precompiled page ASP.ip_ipbookingsearch_aspx in bin/App.dll. It should not be deleted!
