' Stand-ins for outside libraries that no registry serves (see README).
