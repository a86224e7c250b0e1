/*
 * Stand-in for the Windows advapi32.dll, with the entry points the suite calls to enable the
 * shutdown privilege: OpenProcessToken (a token handle for the current process) and
 * LookupPrivilegeValueA (the local LUIDs of the Windows privilege names).
 */
#include <errno.h>
#include <stddef.h>
#include <strings.h>

#define ERROR_INVALID_HANDLE 6
#define ERROR_NO_SUCH_PRIVILEGE 1313

static int ntokens;

int OpenProcessToken(int process, int access, int *token)
{
    if (process != -1) { /* only the current process's pseudo handle is known here */
        errno = ERROR_INVALID_HANDLE;
        return 0;
    }
    *token = 0x200 + 4 * ntokens++;
    return 1;
}

typedef struct {
    int LowPart, HighPart;
} LUID;

static const char *const privileges[] = {
    NULL, NULL, "SeCreateTokenPrivilege", "SeAssignPrimaryTokenPrivilege", "SeLockMemoryPrivilege",
    "SeIncreaseQuotaPrivilege", "SeMachineAccountPrivilege", "SeTcbPrivilege", "SeSecurityPrivilege",
    "SeTakeOwnershipPrivilege", "SeLoadDriverPrivilege", "SeSystemProfilePrivilege",
    "SeSystemtimePrivilege", "SeProfileSingleProcessPrivilege", "SeIncreaseBasePriorityPrivilege",
    "SeCreatePagefilePrivilege", "SeCreatePermanentPrivilege", "SeBackupPrivilege",
    "SeRestorePrivilege", "SeShutdownPrivilege", "SeDebugPrivilege", "SeAuditPrivilege",
    "SeSystemEnvironmentPrivilege", "SeChangeNotifyPrivilege", "SeRemoteShutdownPrivilege",
    "SeUndockPrivilege", "SeSyncAgentPrivilege", "SeEnableDelegationPrivilege",
    "SeManageVolumePrivilege", "SeImpersonatePrivilege", "SeCreateGlobalPrivilege",
};

/* system: NULL or "" for this machine, the only one known */
int LookupPrivilegeValueA(const char *system, const char *name, LUID *luid)
{
    int i;
    for (i = 2; name && i < (int)(sizeof privileges / sizeof *privileges); i++)
        if (strcasecmp(privileges[i], name) == 0) {
            luid->LowPart = i;
            luid->HighPart = 0;
            return 1;
        }
    errno = ERROR_NO_SUCH_PRIVILEGE;
    return 0;
}
