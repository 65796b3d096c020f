/* Stand-in for lsapiw32.dll, the Sentinel RMS SDK's native client library. LicenseRequest only
   loads it, and the SentinelRMSCore stand-in does the RMS work itself, so it has no members. */
