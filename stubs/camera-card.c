/*
 * Device stand-in for a card reader holding a camera card: a Mono profiler module (mono --profile=camera).
 * Mono on Linux never reports DriveType.Removable, so this replaces the internal call behind
 * System.IO.DriveInfo.DriveType: the mount named by CAMERA_CARD answers Removable, every other
 * drive Fixed. As a reader's drive letter does on Windows, CAMERA_CARD stays among the drives when
 * no card is mounted there; DriveInfo.IsReady then tells whether its folder exists. Mono lists the
 * other drives as it does itself: each mount whose source starts with "/".
 * camera-card.sh builds it and mounts the card itself.
 */
#include <stdint.h>
#include <stdlib.h>
#include <string.h>
#include <mntent.h>
#include <mono/metadata/loader.h>
#include <mono/metadata/object.h>
#include <mono/metadata/profiler.h>

#define DRIVE_REMOVABLE 2
#define DRIVE_FIXED 3

static const char *card;

/* managed: uint GetDriveTypeInternal(char* rootPathName, int rootPathName_length), UTF-16 */
static uint32_t drive_type (const uint16_t *root, int32_t length)
{
	size_t card_length = strlen (card);
	int32_t i;

	while (length > 1 && root [length - 1] == '/')
		length--;
	if ((size_t) length != card_length)
		return DRIVE_FIXED;
	for (i = 0; i < length; i++)
		if (root [i] != (unsigned char) card [i])
			return DRIVE_FIXED;
	return DRIVE_REMOVABLE;
}

/* managed: string[] System.Environment.GetLogicalDrivesInternal() */
static MonoArray *logical_drives (void)
{
	MonoDomain *domain = mono_domain_get ();
	MonoArray *drives;
	char *names [256];
	int count = 0, card_listed = 0, i;
	struct mntent *mount;
	FILE *mounts = setmntent ("/proc/mounts", "r");

	while (mounts && count < 255 && (mount = getmntent (mounts))) {
		if (mount->mnt_fsname [0] != '/')
			continue;
		card_listed |= strcmp (mount->mnt_dir, card) == 0;
		names [count++] = strdup (mount->mnt_dir);
	}
	if (mounts)
		endmntent (mounts);
	if (!card_listed && *card)
		names [count++] = strdup (card);

	drives = mono_array_new (domain, mono_get_string_class (), count);
	for (i = 0; i < count; i++) {
		mono_array_setref (drives, i, mono_string_new (domain, names [i]));
		free (names [i]);
	}
	return drives;
}

static void runtime_initialized (MonoProfiler *profiler)
{
	mono_add_internal_call ("System.IO.DriveInfo::GetDriveTypeInternal", drive_type);
	mono_add_internal_call ("System.Environment::GetLogicalDrivesInternal", logical_drives);
}

void mono_profiler_init_camera (const char *options)
{
	card = getenv ("CAMERA_CARD");
	if (!card)
		card = "";
	mono_profiler_set_runtime_initialized_callback (mono_profiler_create (NULL), runtime_initialized);
}
