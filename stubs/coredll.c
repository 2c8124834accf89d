/* Stand-in for coredll.dll, the system library of the Windows Mobile device, with the two
 * calls that drataTix makes: GetSystemPowerStatusEx (battery bar on the Nav tab) and
 * GetDiskFreeSpaceEx (choice of the storage card). Built into libcoredll.so beside
 * drataTix.exe, where Mono finds it for "coredll.dll". */
#include <stdio.h>
#include <string.h>
#include <dirent.h>
#include <stdint.h>
#include <sys/statvfs.h>

typedef struct {
    uint8_t ACLineStatus, BatteryFlag, BatteryLifePercent, Reserved1;
    int32_t BatteryLifeTime, BatteryFullLifeTime;
    uint8_t Reserved2, BatteryBackupFlag, BackupBatteryLifePercent, Reserved3;
    int32_t BackupBatteryLifeTime, BackupBatteryFullLifeTime;
} SYSTEM_POWER_STATUS_EX;

static int read_line(const char *dir, const char *name, char *buf, size_t size)
{
    char path[512];
    FILE *f;
    snprintf(path, sizeof path, "/sys/class/power_supply/%s/%s", dir, name);
    if (!(f = fopen(path, "r"))) return 0;
    if (!fgets(buf, (int)size, f)) buf[0] = 0;
    fclose(f);
    buf[strcspn(buf, "\n")] = 0;
    return 1;
}

/* Battery state from /sys/class/power_supply; without a battery: mains power, percentage
 * unknown (255), as the Windows API reports a machine without one. */
int GetSystemPowerStatusEx(SYSTEM_POWER_STATUS_EX *status, int update)
{
    char type[64], value[64];
    struct dirent *e;
    DIR *d = opendir("/sys/class/power_supply");
    (void)update;
    memset(status, 0, sizeof *status);
    status->ACLineStatus = 1;
    status->BatteryFlag = 128;
    status->BatteryLifePercent = 255;
    status->BatteryLifeTime = status->BatteryFullLifeTime = -1;
    status->BatteryBackupFlag = 128;
    status->BackupBatteryLifePercent = 255;
    status->BackupBatteryLifeTime = status->BackupBatteryFullLifeTime = -1;
    while (d && (e = readdir(d))) {
        if (e->d_name[0] == '.' || !read_line(e->d_name, "type", type, sizeof type)) continue;
        if (strcmp(type, "Mains") == 0 && read_line(e->d_name, "online", value, sizeof value))
            status->ACLineStatus = value[0] == '1';
        if (strcmp(type, "Battery") == 0 && read_line(e->d_name, "capacity", value, sizeof value)) {
            int percent = 0;
            sscanf(value, "%d", &percent);
            status->BatteryLifePercent = (uint8_t)percent;
            status->BatteryFlag = percent > 66 ? 1 : percent > 33 ? 0 : percent > 5 ? 2 : 4;
            if (read_line(e->d_name, "status", value, sizeof value) && strcmp(value, "Discharging") == 0)
                status->ACLineStatus = 0;
            else
                status->BatteryFlag |= 8;
        }
    }
    if (d) closedir(d);
    return 1;
}

/* Free and total bytes of the volume that holds the folder; the device's paths use "\". */
int GetDiskFreeSpaceEx(const char *directory, uint64_t *freeToCaller, uint64_t *total, uint64_t *totalFree)
{
    char path[4096];
    struct statvfs st;
    size_t i;
    snprintf(path, sizeof path, "%s", directory);
    for (i = 0; path[i]; i++)
        if (path[i] == '\\') path[i] = '/';
    if (statvfs(path, &st) != 0) return 0;
    *freeToCaller = (uint64_t)st.f_bavail * st.f_frsize;
    *total = (uint64_t)st.f_blocks * st.f_frsize;
    *totalFree = (uint64_t)st.f_bfree * st.f_frsize;
    return 1;
}
